'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DST_UTILISATEURS"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DST_UTILISATEURS
    Inherits Global.System.Data.DataSet
    
    Private tableUTILISATEURS As UTILISATEURSDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As  _
                    String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("UTILISATEURS")) Is Nothing) Then
                MyBase.Tables.Add(New UTILISATEURSDataTable(ds.Tables("UTILISATEURS")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property UTILISATEURS() As UTILISATEURSDataTable
        Get
            Return Me.tableUTILISATEURS
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DST_UTILISATEURS = CType(MyBase.Clone,DST_UTILISATEURS)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("UTILISATEURS")) Is Nothing) Then
                MyBase.Tables.Add(New UTILISATEURSDataTable(ds.Tables("UTILISATEURS")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableUTILISATEURS = CType(MyBase.Tables("UTILISATEURS"),UTILISATEURSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUTILISATEURS) Is Nothing) Then
                Me.tableUTILISATEURS.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DST_UTILISATEURS"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DST_UTILISATEURS.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableUTILISATEURS = New UTILISATEURSDataTable()
        MyBase.Tables.Add(Me.tableUTILISATEURS)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Function ShouldSerializeUTILISATEURS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As DST_UTILISATEURS = New DST_UTILISATEURS()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub UTILISATEURSRowChangeEventHandler(ByVal sender As Object, ByVal e As UTILISATEURSRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class UTILISATEURSDataTable
        Inherits Global.System.Data.TypedTableBase(Of UTILISATEURSRow)
        
        Private columnLogin As Global.System.Data.DataColumn
        
        Private columnPassword As Global.System.Data.DataColumn
        
        Private columnDateHeureCreation As Global.System.Data.DataColumn
        
        Private columnTypeDroits As Global.System.Data.DataColumn
        
        Private columnNom As Global.System.Data.DataColumn
        
        Private columnPrenom As Global.System.Data.DataColumn
        
        Private columnLoginImage As Global.System.Data.DataColumn
        
        Private columnInitiales As Global.System.Data.DataColumn
        
        Private columnTelephone As Global.System.Data.DataColumn
        
        Private columnNumeroPoste As Global.System.Data.DataColumn
        
        Private columnPortable As Global.System.Data.DataColumn
        
        Private columnMail As Global.System.Data.DataColumn
        
        Private columnPrixHeureHT As Global.System.Data.DataColumn
        
        Private columnService As Global.System.Data.DataColumn
        
        Private columnIdFonction As Global.System.Data.DataColumn
        
        Private columnDateEntree As Global.System.Data.DataColumn
        
        Private columnDesactive As Global.System.Data.DataColumn
        
        Private columnPrixRevient As Global.System.Data.DataColumn
        
        Private columnCouleur As Global.System.Data.DataColumn
        
        Private columnNomMachine As Global.System.Data.DataColumn
        
        Private columnServeur_POP As Global.System.Data.DataColumn
        
        Private columnServeur_SMTP As Global.System.Data.DataColumn
        
        Private columnLogin_Serveur_POP As Global.System.Data.DataColumn
        
        Private columnPassword_Serveur_POP As Global.System.Data.DataColumn
        
        Private columnBal_Outlook As Global.System.Data.DataColumn
        
        Private columnActiver_Synchro_Calendrier As Global.System.Data.DataColumn
        
        Private columnActiver_Synchro_Contact As Global.System.Data.DataColumn
        
        Private columnActiver_Alerte_Notes As Global.System.Data.DataColumn
        
        Private columnActiver_Alerte_Connexion As Global.System.Data.DataColumn
        
        Private columnActiver_Alerte_Messages As Global.System.Data.DataColumn
        
        Private columnActiver_Alerte_Activites As Global.System.Data.DataColumn
        
        Private columnActiver_Alerte_Libres As Global.System.Data.DataColumn
        
        Private columnAlerte_transparence As Global.System.Data.DataColumn
        
        Private columnAlerte_delai As Global.System.Data.DataColumn
        
        Private columnFermeture_Manuelle_Alerte_Notes As Global.System.Data.DataColumn
        
        Private columnFermeture_Manuelle_Alerte_Connexion As Global.System.Data.DataColumn
        
        Private columnFermeture_Manuelle_Alerte_Messages As Global.System.Data.DataColumn
        
        Private columnFermeture_Manuelle_Alerte_Activites As Global.System.Data.DataColumn
        
        Private columnFermeture_Manuelle_Alerte_Libres As Global.System.Data.DataColumn
        
        Private columnActiver_Synchro_Message As Global.System.Data.DataColumn
        
        Private columnTemps_Synchro_Message As Global.System.Data.DataColumn
        
        Private columnReprendre_Message_Original As Global.System.Data.DataColumn
        
        Private columnConfirmer_AR_Message As Global.System.Data.DataColumn
        
        Private columnoutlookMessagerieDefaut As Global.System.Data.DataColumn
        
        Private columnPortServeur As Global.System.Data.DataColumn
        
        Private columnPopssl As Global.System.Data.DataColumn
        
        Private columnGarderMessageServeur As Global.System.Data.DataColumn
        
        Private columnInsererSignatureMail As Global.System.Data.DataColumn
        
        Private columnSignatureMail As Global.System.Data.DataColumn
        
        Private columnEnteteMail As Global.System.Data.DataColumn
        
        Private columnInsererEnteteMail As Global.System.Data.DataColumn
        
        Private columnoptionsSynchroContactsGmail As Global.System.Data.DataColumn
        
        Private columnoptionsSynchroCalendrierGmail As Global.System.Data.DataColumn
        
        Private columnDroitsCalendrier As Global.System.Data.DataColumn
        
        Private columnOutlookDossiersSynchronisation As Global.System.Data.DataColumn
        
        Private columnOutlookSynchroniserContactsArchives As Global.System.Data.DataColumn
        
        Private columnOutlookAjouterContactsDansOutlook As Global.System.Data.DataColumn
        
        Private columnOutlookAjouterContactsDansValnenia As Global.System.Data.DataColumn
        
        Private columnOutlookSupprimerContactsDansOutlook As Global.System.Data.DataColumn
        
        Private columnOutlookDossierAjoutContact As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "UTILISATEURS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateHeureCreationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateHeureCreation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeDroitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeDroits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrenomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrenom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LoginImageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginImage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InitialesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInitiales
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TelephoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelephone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NumeroPosteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumeroPoste
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PortableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPortable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property MailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrixHeureHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrixHeureHT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ServiceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnService
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property IdFonctionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdFonction
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateEntreeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateEntree
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DesactiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDesactive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PrixRevientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrixRevient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CouleurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCouleur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NomMachineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomMachine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Serveur_POPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServeur_POP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Serveur_SMTPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnServeur_SMTP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Login_Serveur_POPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin_Serveur_POP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Password_Serveur_POPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword_Serveur_POP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Bal_OutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBal_Outlook
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Synchro_CalendrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Synchro_Calendrier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Synchro_ContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Synchro_Contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Alerte_NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Alerte_Notes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Alerte_ConnexionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Alerte_Connexion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Alerte_MessagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Alerte_Messages
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Alerte_ActivitesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Alerte_Activites
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Alerte_LibresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Alerte_Libres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Alerte_transparenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAlerte_transparence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Alerte_delaiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAlerte_delai
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Fermeture_Manuelle_Alerte_NotesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFermeture_Manuelle_Alerte_Notes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Fermeture_Manuelle_Alerte_ConnexionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFermeture_Manuelle_Alerte_Connexion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Fermeture_Manuelle_Alerte_MessagesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFermeture_Manuelle_Alerte_Messages
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Fermeture_Manuelle_Alerte_ActivitesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFermeture_Manuelle_Alerte_Activites
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Fermeture_Manuelle_Alerte_LibresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFermeture_Manuelle_Alerte_Libres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Activer_Synchro_MessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActiver_Synchro_Message
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Temps_Synchro_MessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTemps_Synchro_Message
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Reprendre_Message_OriginalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReprendre_Message_Original
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Confirmer_AR_MessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfirmer_AR_Message
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property outlookMessagerieDefautColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoutlookMessagerieDefaut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PortServeurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPortServeur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PopsslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPopssl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property GarderMessageServeurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGarderMessageServeur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InsererSignatureMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInsererSignatureMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property SignatureMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSignatureMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property EnteteMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEnteteMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property InsererEnteteMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInsererEnteteMail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property optionsSynchroContactsGmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoptionsSynchroContactsGmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property optionsSynchroCalendrierGmailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnoptionsSynchroCalendrierGmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DroitsCalendrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDroitsCalendrier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookDossiersSynchronisationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookDossiersSynchronisation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookSynchroniserContactsArchivesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookSynchroniserContactsArchives
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookAjouterContactsDansOutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookAjouterContactsDansOutlook
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookAjouterContactsDansValneniaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookAjouterContactsDansValnenia
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookSupprimerContactsDansOutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookSupprimerContactsDansOutlook
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookDossierAjoutContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookDossierAjoutContact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As UTILISATEURSRow
            Get
                Return CType(Me.Rows(index),UTILISATEURSRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UTILISATEURSRowChanging As UTILISATEURSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UTILISATEURSRowChanged As UTILISATEURSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UTILISATEURSRowDeleting As UTILISATEURSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UTILISATEURSRowDeleted As UTILISATEURSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddUTILISATEURSRow(ByVal row As UTILISATEURSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddUTILISATEURSRow(ByVal Login As String, ByVal Password As String, ByVal DateHeureCreation As Date, ByVal TypeDroits As Integer, ByVal Nom As String, ByVal Prenom As String, ByVal LoginImage() As Byte, ByVal Initiales As String, ByVal Telephone As String, ByVal NumeroPoste As String, ByVal Portable As String, ByVal Mail As String, ByVal PrixHeureHT As Decimal, ByVal Service As String, ByVal IdFonction As Integer, ByVal DateEntree As Date, ByVal Desactive As Boolean, ByVal PrixRevient As Decimal, ByVal Couleur As Integer, ByVal NomMachine As String, ByVal Serveur_POP As String, ByVal Serveur_SMTP As String, ByVal Login_Serveur_POP As String, ByVal Password_Serveur_POP As String, ByVal Bal_Outlook As String, ByVal Activer_Synchro_Calendrier As Boolean, ByVal Activer_Synchro_Contact As Boolean, ByVal Activer_Alerte_Notes As Boolean, ByVal Activer_Alerte_Connexion As Boolean, ByVal Activer_Alerte_Messages As Boolean, ByVal Activer_Alerte_Activites As Boolean, ByVal Activer_Alerte_Libres As Boolean, ByVal Alerte_transparence As Integer, ByVal Alerte_delai As Integer, ByVal Fermeture_Manuelle_Alerte_Notes As Boolean, ByVal Fermeture_Manuelle_Alerte_Connexion As Boolean, ByVal Fermeture_Manuelle_Alerte_Messages As Boolean, ByVal Fermeture_Manuelle_Alerte_Activites As Boolean, ByVal Fermeture_Manuelle_Alerte_Libres As Boolean, ByVal Activer_Synchro_Message As Boolean, ByVal Temps_Synchro_Message As Integer, ByVal Reprendre_Message_Original As Boolean, ByVal Confirmer_AR_Message As Boolean, ByVal outlookMessagerieDefaut As Boolean, ByVal PortServeur As Integer, ByVal Popssl As Boolean, ByVal GarderMessageServeur As Boolean, ByVal InsererSignatureMail As Boolean, ByVal SignatureMail As String, ByVal EnteteMail As String, ByVal InsererEnteteMail As Boolean, ByVal optionsSynchroContactsGmail As String, ByVal optionsSynchroCalendrierGmail As String, ByVal DroitsCalendrier As String, ByVal OutlookDossiersSynchronisation As String, ByVal OutlookSynchroniserContactsArchives As Boolean, ByVal OutlookAjouterContactsDansOutlook As Boolean, ByVal OutlookAjouterContactsDansValnenia As Boolean, ByVal OutlookSupprimerContactsDansOutlook As Boolean, ByVal OutlookDossierAjoutContact As String) As UTILISATEURSRow
            Dim rowUTILISATEURSRow As UTILISATEURSRow = CType(Me.NewRow,UTILISATEURSRow)
            Dim columnValuesArray() As Object = New Object() {Login, Password, DateHeureCreation, TypeDroits, Nom, Prenom, LoginImage, Initiales, Telephone, NumeroPoste, Portable, Mail, PrixHeureHT, Service, IdFonction, DateEntree, Desactive, PrixRevient, Couleur, NomMachine, Serveur_POP, Serveur_SMTP, Login_Serveur_POP, Password_Serveur_POP, Bal_Outlook, Activer_Synchro_Calendrier, Activer_Synchro_Contact, Activer_Alerte_Notes, Activer_Alerte_Connexion, Activer_Alerte_Messages, Activer_Alerte_Activites, Activer_Alerte_Libres, Alerte_transparence, Alerte_delai, Fermeture_Manuelle_Alerte_Notes, Fermeture_Manuelle_Alerte_Connexion, Fermeture_Manuelle_Alerte_Messages, Fermeture_Manuelle_Alerte_Activites, Fermeture_Manuelle_Alerte_Libres, Activer_Synchro_Message, Temps_Synchro_Message, Reprendre_Message_Original, Confirmer_AR_Message, outlookMessagerieDefaut, PortServeur, Popssl, GarderMessageServeur, InsererSignatureMail, SignatureMail, EnteteMail, InsererEnteteMail, optionsSynchroContactsGmail, optionsSynchroCalendrierGmail, DroitsCalendrier, OutlookDossiersSynchronisation, OutlookSynchroniserContactsArchives, OutlookAjouterContactsDansOutlook, OutlookAjouterContactsDansValnenia, OutlookSupprimerContactsDansOutlook, OutlookDossierAjoutContact}
            rowUTILISATEURSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUTILISATEURSRow)
            Return rowUTILISATEURSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByLogin(ByVal Login As String) As UTILISATEURSRow
            Return CType(Me.Rows.Find(New Object() {Login}),UTILISATEURSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As UTILISATEURSDataTable = CType(MyBase.Clone,UTILISATEURSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New UTILISATEURSDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnPassword = MyBase.Columns("Password")
            Me.columnDateHeureCreation = MyBase.Columns("DateHeureCreation")
            Me.columnTypeDroits = MyBase.Columns("TypeDroits")
            Me.columnNom = MyBase.Columns("Nom")
            Me.columnPrenom = MyBase.Columns("Prenom")
            Me.columnLoginImage = MyBase.Columns("LoginImage")
            Me.columnInitiales = MyBase.Columns("Initiales")
            Me.columnTelephone = MyBase.Columns("Telephone")
            Me.columnNumeroPoste = MyBase.Columns("NumeroPoste")
            Me.columnPortable = MyBase.Columns("Portable")
            Me.columnMail = MyBase.Columns("Mail")
            Me.columnPrixHeureHT = MyBase.Columns("PrixHeureHT")
            Me.columnService = MyBase.Columns("Service")
            Me.columnIdFonction = MyBase.Columns("IdFonction")
            Me.columnDateEntree = MyBase.Columns("DateEntree")
            Me.columnDesactive = MyBase.Columns("Desactive")
            Me.columnPrixRevient = MyBase.Columns("PrixRevient")
            Me.columnCouleur = MyBase.Columns("Couleur")
            Me.columnNomMachine = MyBase.Columns("NomMachine")
            Me.columnServeur_POP = MyBase.Columns("Serveur_POP")
            Me.columnServeur_SMTP = MyBase.Columns("Serveur_SMTP")
            Me.columnLogin_Serveur_POP = MyBase.Columns("Login_Serveur_POP")
            Me.columnPassword_Serveur_POP = MyBase.Columns("Password_Serveur_POP")
            Me.columnBal_Outlook = MyBase.Columns("Bal_Outlook")
            Me.columnActiver_Synchro_Calendrier = MyBase.Columns("Activer_Synchro_Calendrier")
            Me.columnActiver_Synchro_Contact = MyBase.Columns("Activer_Synchro_Contact")
            Me.columnActiver_Alerte_Notes = MyBase.Columns("Activer_Alerte_Notes")
            Me.columnActiver_Alerte_Connexion = MyBase.Columns("Activer_Alerte_Connexion")
            Me.columnActiver_Alerte_Messages = MyBase.Columns("Activer_Alerte_Messages")
            Me.columnActiver_Alerte_Activites = MyBase.Columns("Activer_Alerte_Activites")
            Me.columnActiver_Alerte_Libres = MyBase.Columns("Activer_Alerte_Libres")
            Me.columnAlerte_transparence = MyBase.Columns("Alerte_transparence")
            Me.columnAlerte_delai = MyBase.Columns("Alerte_delai")
            Me.columnFermeture_Manuelle_Alerte_Notes = MyBase.Columns("Fermeture_Manuelle_Alerte_Notes")
            Me.columnFermeture_Manuelle_Alerte_Connexion = MyBase.Columns("Fermeture_Manuelle_Alerte_Connexion")
            Me.columnFermeture_Manuelle_Alerte_Messages = MyBase.Columns("Fermeture_Manuelle_Alerte_Messages")
            Me.columnFermeture_Manuelle_Alerte_Activites = MyBase.Columns("Fermeture_Manuelle_Alerte_Activites")
            Me.columnFermeture_Manuelle_Alerte_Libres = MyBase.Columns("Fermeture_Manuelle_Alerte_Libres")
            Me.columnActiver_Synchro_Message = MyBase.Columns("Activer_Synchro_Message")
            Me.columnTemps_Synchro_Message = MyBase.Columns("Temps_Synchro_Message")
            Me.columnReprendre_Message_Original = MyBase.Columns("Reprendre_Message_Original")
            Me.columnConfirmer_AR_Message = MyBase.Columns("Confirmer_AR_Message")
            Me.columnoutlookMessagerieDefaut = MyBase.Columns("outlookMessagerieDefaut")
            Me.columnPortServeur = MyBase.Columns("PortServeur")
            Me.columnPopssl = MyBase.Columns("Popssl")
            Me.columnGarderMessageServeur = MyBase.Columns("GarderMessageServeur")
            Me.columnInsererSignatureMail = MyBase.Columns("InsererSignatureMail")
            Me.columnSignatureMail = MyBase.Columns("SignatureMail")
            Me.columnEnteteMail = MyBase.Columns("EnteteMail")
            Me.columnInsererEnteteMail = MyBase.Columns("InsererEnteteMail")
            Me.columnoptionsSynchroContactsGmail = MyBase.Columns("optionsSynchroContactsGmail")
            Me.columnoptionsSynchroCalendrierGmail = MyBase.Columns("optionsSynchroCalendrierGmail")
            Me.columnDroitsCalendrier = MyBase.Columns("DroitsCalendrier")
            Me.columnOutlookDossiersSynchronisation = MyBase.Columns("OutlookDossiersSynchronisation")
            Me.columnOutlookSynchroniserContactsArchives = MyBase.Columns("OutlookSynchroniserContactsArchives")
            Me.columnOutlookAjouterContactsDansOutlook = MyBase.Columns("OutlookAjouterContactsDansOutlook")
            Me.columnOutlookAjouterContactsDansValnenia = MyBase.Columns("OutlookAjouterContactsDansValnenia")
            Me.columnOutlookSupprimerContactsDansOutlook = MyBase.Columns("OutlookSupprimerContactsDansOutlook")
            Me.columnOutlookDossierAjoutContact = MyBase.Columns("OutlookDossierAjoutContact")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnPassword = New Global.System.Data.DataColumn("Password", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPassword)
            Me.columnDateHeureCreation = New Global.System.Data.DataColumn("DateHeureCreation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateHeureCreation)
            Me.columnTypeDroits = New Global.System.Data.DataColumn("TypeDroits", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeDroits)
            Me.columnNom = New Global.System.Data.DataColumn("Nom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom)
            Me.columnPrenom = New Global.System.Data.DataColumn("Prenom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrenom)
            Me.columnLoginImage = New Global.System.Data.DataColumn("LoginImage", GetType(System.Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginImage)
            Me.columnInitiales = New Global.System.Data.DataColumn("Initiales", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInitiales)
            Me.columnTelephone = New Global.System.Data.DataColumn("Telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelephone)
            Me.columnNumeroPoste = New Global.System.Data.DataColumn("NumeroPoste", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumeroPoste)
            Me.columnPortable = New Global.System.Data.DataColumn("Portable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPortable)
            Me.columnMail = New Global.System.Data.DataColumn("Mail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail)
            Me.columnPrixHeureHT = New Global.System.Data.DataColumn("PrixHeureHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrixHeureHT)
            Me.columnService = New Global.System.Data.DataColumn("Service", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnService)
            Me.columnIdFonction = New Global.System.Data.DataColumn("IdFonction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdFonction)
            Me.columnDateEntree = New Global.System.Data.DataColumn("DateEntree", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateEntree)
            Me.columnDesactive = New Global.System.Data.DataColumn("Desactive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDesactive)
            Me.columnPrixRevient = New Global.System.Data.DataColumn("PrixRevient", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrixRevient)
            Me.columnCouleur = New Global.System.Data.DataColumn("Couleur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCouleur)
            Me.columnNomMachine = New Global.System.Data.DataColumn("NomMachine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomMachine)
            Me.columnServeur_POP = New Global.System.Data.DataColumn("Serveur_POP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServeur_POP)
            Me.columnServeur_SMTP = New Global.System.Data.DataColumn("Serveur_SMTP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnServeur_SMTP)
            Me.columnLogin_Serveur_POP = New Global.System.Data.DataColumn("Login_Serveur_POP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin_Serveur_POP)
            Me.columnPassword_Serveur_POP = New Global.System.Data.DataColumn("Password_Serveur_POP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPassword_Serveur_POP)
            Me.columnBal_Outlook = New Global.System.Data.DataColumn("Bal_Outlook", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBal_Outlook)
            Me.columnActiver_Synchro_Calendrier = New Global.System.Data.DataColumn("Activer_Synchro_Calendrier", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Synchro_Calendrier)
            Me.columnActiver_Synchro_Contact = New Global.System.Data.DataColumn("Activer_Synchro_Contact", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Synchro_Contact)
            Me.columnActiver_Alerte_Notes = New Global.System.Data.DataColumn("Activer_Alerte_Notes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Alerte_Notes)
            Me.columnActiver_Alerte_Connexion = New Global.System.Data.DataColumn("Activer_Alerte_Connexion", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Alerte_Connexion)
            Me.columnActiver_Alerte_Messages = New Global.System.Data.DataColumn("Activer_Alerte_Messages", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Alerte_Messages)
            Me.columnActiver_Alerte_Activites = New Global.System.Data.DataColumn("Activer_Alerte_Activites", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Alerte_Activites)
            Me.columnActiver_Alerte_Libres = New Global.System.Data.DataColumn("Activer_Alerte_Libres", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Alerte_Libres)
            Me.columnAlerte_transparence = New Global.System.Data.DataColumn("Alerte_transparence", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlerte_transparence)
            Me.columnAlerte_delai = New Global.System.Data.DataColumn("Alerte_delai", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAlerte_delai)
            Me.columnFermeture_Manuelle_Alerte_Notes = New Global.System.Data.DataColumn("Fermeture_Manuelle_Alerte_Notes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFermeture_Manuelle_Alerte_Notes)
            Me.columnFermeture_Manuelle_Alerte_Connexion = New Global.System.Data.DataColumn("Fermeture_Manuelle_Alerte_Connexion", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFermeture_Manuelle_Alerte_Connexion)
            Me.columnFermeture_Manuelle_Alerte_Messages = New Global.System.Data.DataColumn("Fermeture_Manuelle_Alerte_Messages", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFermeture_Manuelle_Alerte_Messages)
            Me.columnFermeture_Manuelle_Alerte_Activites = New Global.System.Data.DataColumn("Fermeture_Manuelle_Alerte_Activites", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFermeture_Manuelle_Alerte_Activites)
            Me.columnFermeture_Manuelle_Alerte_Libres = New Global.System.Data.DataColumn("Fermeture_Manuelle_Alerte_Libres", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFermeture_Manuelle_Alerte_Libres)
            Me.columnActiver_Synchro_Message = New Global.System.Data.DataColumn("Activer_Synchro_Message", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActiver_Synchro_Message)
            Me.columnTemps_Synchro_Message = New Global.System.Data.DataColumn("Temps_Synchro_Message", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTemps_Synchro_Message)
            Me.columnReprendre_Message_Original = New Global.System.Data.DataColumn("Reprendre_Message_Original", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReprendre_Message_Original)
            Me.columnConfirmer_AR_Message = New Global.System.Data.DataColumn("Confirmer_AR_Message", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfirmer_AR_Message)
            Me.columnoutlookMessagerieDefaut = New Global.System.Data.DataColumn("outlookMessagerieDefaut", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoutlookMessagerieDefaut)
            Me.columnPortServeur = New Global.System.Data.DataColumn("PortServeur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPortServeur)
            Me.columnPopssl = New Global.System.Data.DataColumn("Popssl", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPopssl)
            Me.columnGarderMessageServeur = New Global.System.Data.DataColumn("GarderMessageServeur", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGarderMessageServeur)
            Me.columnInsererSignatureMail = New Global.System.Data.DataColumn("InsererSignatureMail", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInsererSignatureMail)
            Me.columnSignatureMail = New Global.System.Data.DataColumn("SignatureMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSignatureMail)
            Me.columnEnteteMail = New Global.System.Data.DataColumn("EnteteMail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEnteteMail)
            Me.columnInsererEnteteMail = New Global.System.Data.DataColumn("InsererEnteteMail", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInsererEnteteMail)
            Me.columnoptionsSynchroContactsGmail = New Global.System.Data.DataColumn("optionsSynchroContactsGmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoptionsSynchroContactsGmail)
            Me.columnoptionsSynchroCalendrierGmail = New Global.System.Data.DataColumn("optionsSynchroCalendrierGmail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnoptionsSynchroCalendrierGmail)
            Me.columnDroitsCalendrier = New Global.System.Data.DataColumn("DroitsCalendrier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDroitsCalendrier)
            Me.columnOutlookDossiersSynchronisation = New Global.System.Data.DataColumn("OutlookDossiersSynchronisation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookDossiersSynchronisation)
            Me.columnOutlookSynchroniserContactsArchives = New Global.System.Data.DataColumn("OutlookSynchroniserContactsArchives", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookSynchroniserContactsArchives)
            Me.columnOutlookAjouterContactsDansOutlook = New Global.System.Data.DataColumn("OutlookAjouterContactsDansOutlook", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookAjouterContactsDansOutlook)
            Me.columnOutlookAjouterContactsDansValnenia = New Global.System.Data.DataColumn("OutlookAjouterContactsDansValnenia", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookAjouterContactsDansValnenia)
            Me.columnOutlookSupprimerContactsDansOutlook = New Global.System.Data.DataColumn("OutlookSupprimerContactsDansOutlook", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookSupprimerContactsDansOutlook)
            Me.columnOutlookDossierAjoutContact = New Global.System.Data.DataColumn("OutlookDossierAjoutContact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookDossierAjoutContact)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnLogin}, true))
            Me.columnLogin.AllowDBNull = false
            Me.columnLogin.Unique = true
            Me.columnLogin.MaxLength = 40
            Me.columnPassword.MaxLength = 40
            Me.columnTypeDroits.AllowDBNull = false
            Me.columnNom.MaxLength = 40
            Me.columnPrenom.MaxLength = 40
            Me.columnInitiales.MaxLength = 4
            Me.columnTelephone.MaxLength = 40
            Me.columnNumeroPoste.MaxLength = 5
            Me.columnPortable.MaxLength = 40
            Me.columnMail.MaxLength = 40
            Me.columnService.MaxLength = 40
            Me.columnNomMachine.MaxLength = 50
            Me.columnServeur_POP.MaxLength = 50
            Me.columnServeur_SMTP.MaxLength = 50
            Me.columnLogin_Serveur_POP.MaxLength = 50
            Me.columnPassword_Serveur_POP.MaxLength = 50
            Me.columnBal_Outlook.MaxLength = 255
            Me.columnSignatureMail.MaxLength = 2147483647
            Me.columnEnteteMail.MaxLength = 2147483647
            Me.columnoptionsSynchroContactsGmail.MaxLength = 2147483647
            Me.columnoptionsSynchroCalendrierGmail.MaxLength = 2147483647
            Me.columnDroitsCalendrier.MaxLength = 2147483647
            Me.columnOutlookDossiersSynchronisation.MaxLength = 2147483647
            Me.columnOutlookDossierAjoutContact.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewUTILISATEURSRow() As UTILISATEURSRow
            Return CType(Me.NewRow,UTILISATEURSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UTILISATEURSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(UTILISATEURSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.UTILISATEURSRowChangedEvent) Is Nothing) Then
                RaiseEvent UTILISATEURSRowChanged(Me, New UTILISATEURSRowChangeEvent(CType(e.Row,UTILISATEURSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.UTILISATEURSRowChangingEvent) Is Nothing) Then
                RaiseEvent UTILISATEURSRowChanging(Me, New UTILISATEURSRowChangeEvent(CType(e.Row,UTILISATEURSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.UTILISATEURSRowDeletedEvent) Is Nothing) Then
                RaiseEvent UTILISATEURSRowDeleted(Me, New UTILISATEURSRowChangeEvent(CType(e.Row,UTILISATEURSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.UTILISATEURSRowDeletingEvent) Is Nothing) Then
                RaiseEvent UTILISATEURSRowDeleting(Me, New UTILISATEURSRowChangeEvent(CType(e.Row,UTILISATEURSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveUTILISATEURSRow(ByVal row As UTILISATEURSRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DST_UTILISATEURS = New DST_UTILISATEURS()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "UTILISATEURSDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Public Class UTILISATEURSRow
        Inherits Global.System.Data.DataRow
        
        Private tableUTILISATEURS As UTILISATEURSDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableUTILISATEURS = CType(Me.Table,UTILISATEURSDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Login() As String
            Get
                Return CType(Me(Me.tableUTILISATEURS.LoginColumn),String)
            End Get
            Set
                Me(Me.tableUTILISATEURS.LoginColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Password() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PasswordColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Password' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PasswordColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateHeureCreation() As Date
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.DateHeureCreationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DateHeureCreation' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.DateHeureCreationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TypeDroits() As Integer
            Get
                Return CType(Me(Me.tableUTILISATEURS.TypeDroitsColumn),Integer)
            End Get
            Set
                Me(Me.tableUTILISATEURS.TypeDroitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nom() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.NomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.NomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Prenom() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PrenomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prenom' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PrenomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LoginImage() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.LoginImageColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LoginImage' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.LoginImageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Initiales() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.InitialesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Initiales' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.InitialesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Telephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.TelephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Telephone' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.TelephoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NumeroPoste() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.NumeroPosteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NumeroPoste' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.NumeroPosteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Portable() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PortableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Portable' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PortableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Mail() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.MailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Mail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.MailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrixHeureHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PrixHeureHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PrixHeureHT' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PrixHeureHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Service() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.ServiceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Service' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.ServiceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property IdFonction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.IdFonctionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IdFonction' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.IdFonctionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateEntree() As Date
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.DateEntreeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DateEntree' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.DateEntreeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Desactive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.DesactiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Desactive' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.DesactiveColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrixRevient() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PrixRevientColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PrixRevient' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PrixRevientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Couleur() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.CouleurColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Couleur' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.CouleurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NomMachine() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.NomMachineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NomMachine' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.NomMachineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Serveur_POP() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Serveur_POPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Serveur_POP' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Serveur_POPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Serveur_SMTP() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Serveur_SMTPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Serveur_SMTP' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Serveur_SMTPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Login_Serveur_POP() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Login_Serveur_POPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Login_Serveur_POP' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Login_Serveur_POPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Password_Serveur_POP() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Password_Serveur_POPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Password_Serveur_POP' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Password_Serveur_POPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Bal_Outlook() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Bal_OutlookColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Bal_Outlook' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Bal_OutlookColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Synchro_Calendrier() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Synchro_CalendrierColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Synchro_Calendrier' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Synchro_CalendrierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Synchro_Contact() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Synchro_ContactColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Synchro_Contact' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Synchro_ContactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Alerte_Notes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Alerte_NotesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Alerte_Notes' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Alerte_NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Alerte_Connexion() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Alerte_ConnexionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Alerte_Connexion' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Alerte_ConnexionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Alerte_Messages() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Alerte_MessagesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Alerte_Messages' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Alerte_MessagesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Alerte_Activites() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Alerte_ActivitesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Alerte_Activites' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Alerte_ActivitesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Alerte_Libres() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Alerte_LibresColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Alerte_Libres' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Alerte_LibresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Alerte_transparence() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Alerte_transparenceColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Alerte_transparence' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Alerte_transparenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Alerte_delai() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Alerte_delaiColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Alerte_delai' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Alerte_delaiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fermeture_Manuelle_Alerte_Notes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_NotesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fermeture_Manuelle_Alerte_Notes' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_NotesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fermeture_Manuelle_Alerte_Connexion() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ConnexionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fermeture_Manuelle_Alerte_Connexion' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ConnexionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fermeture_Manuelle_Alerte_Messages() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_MessagesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fermeture_Manuelle_Alerte_Messages' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_MessagesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fermeture_Manuelle_Alerte_Activites() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ActivitesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fermeture_Manuelle_Alerte_Activites' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ActivitesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Fermeture_Manuelle_Alerte_Libres() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_LibresColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Fermeture_Manuelle_Alerte_Libres' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_LibresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Activer_Synchro_Message() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Activer_Synchro_MessageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Activer_Synchro_Message' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Activer_Synchro_MessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Temps_Synchro_Message() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Temps_Synchro_MessageColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Temps_Synchro_Message' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Temps_Synchro_MessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Reprendre_Message_Original() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Reprendre_Message_OriginalColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Reprendre_Message_Original' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Reprendre_Message_OriginalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Confirmer_AR_Message() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.Confirmer_AR_MessageColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Confirmer_AR_Message' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.Confirmer_AR_MessageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property outlookMessagerieDefaut() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.outlookMessagerieDefautColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'outlookMessagerieDefaut' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.outlookMessagerieDefautColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PortServeur() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PortServeurColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PortServeur' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PortServeurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Popssl() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.PopsslColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Popssl' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.PopsslColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GarderMessageServeur() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.GarderMessageServeurColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GarderMessageServeur' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.GarderMessageServeurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InsererSignatureMail() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.InsererSignatureMailColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'InsererSignatureMail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.InsererSignatureMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SignatureMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.SignatureMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SignatureMail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.SignatureMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EnteteMail() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.EnteteMailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EnteteMail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.EnteteMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InsererEnteteMail() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.InsererEnteteMailColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'InsererEnteteMail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.InsererEnteteMailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property optionsSynchroContactsGmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.optionsSynchroContactsGmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'optionsSynchroContactsGmail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.optionsSynchroContactsGmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property optionsSynchroCalendrierGmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.optionsSynchroCalendrierGmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'optionsSynchroCalendrierGmail' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.optionsSynchroCalendrierGmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DroitsCalendrier() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.DroitsCalendrierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DroitsCalendrier' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.DroitsCalendrierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookDossiersSynchronisation() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookDossiersSynchronisationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookDossiersSynchronisation' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookDossiersSynchronisationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookSynchroniserContactsArchives() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookSynchroniserContactsArchivesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookSynchroniserContactsArchives' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookSynchroniserContactsArchivesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookAjouterContactsDansOutlook() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansOutlookColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookAjouterContactsDansOutlook' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansOutlookColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookAjouterContactsDansValnenia() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansValneniaColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookAjouterContactsDansValnenia' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansValneniaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookSupprimerContactsDansOutlook() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookSupprimerContactsDansOutlookColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookSupprimerContactsDansOutlook' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookSupprimerContactsDansOutlookColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OutlookDossierAjoutContact() As String
            Get
                Try 
                    Return CType(Me(Me.tableUTILISATEURS.OutlookDossierAjoutContactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OutlookDossierAjoutContact' dans la table 'UTILISATEURS' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUTILISATEURS.OutlookDossierAjoutContactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PasswordColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPasswordNull()
            Me(Me.tableUTILISATEURS.PasswordColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateHeureCreationNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.DateHeureCreationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateHeureCreationNull()
            Me(Me.tableUTILISATEURS.DateHeureCreationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNomNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.NomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNomNull()
            Me(Me.tableUTILISATEURS.NomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrenomNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PrenomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrenomNull()
            Me(Me.tableUTILISATEURS.PrenomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLoginImageNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.LoginImageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLoginImageNull()
            Me(Me.tableUTILISATEURS.LoginImageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInitialesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.InitialesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInitialesNull()
            Me(Me.tableUTILISATEURS.InitialesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTelephoneNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.TelephoneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTelephoneNull()
            Me(Me.tableUTILISATEURS.TelephoneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNumeroPosteNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.NumeroPosteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNumeroPosteNull()
            Me(Me.tableUTILISATEURS.NumeroPosteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPortableNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PortableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPortableNull()
            Me(Me.tableUTILISATEURS.PortableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsMailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.MailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetMailNull()
            Me(Me.tableUTILISATEURS.MailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrixHeureHTNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PrixHeureHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrixHeureHTNull()
            Me(Me.tableUTILISATEURS.PrixHeureHTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServiceNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.ServiceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServiceNull()
            Me(Me.tableUTILISATEURS.ServiceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIdFonctionNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.IdFonctionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIdFonctionNull()
            Me(Me.tableUTILISATEURS.IdFonctionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDateEntreeNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.DateEntreeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDateEntreeNull()
            Me(Me.tableUTILISATEURS.DateEntreeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDesactiveNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.DesactiveColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDesactiveNull()
            Me(Me.tableUTILISATEURS.DesactiveColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPrixRevientNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PrixRevientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPrixRevientNull()
            Me(Me.tableUTILISATEURS.PrixRevientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCouleurNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.CouleurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCouleurNull()
            Me(Me.tableUTILISATEURS.CouleurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNomMachineNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.NomMachineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNomMachineNull()
            Me(Me.tableUTILISATEURS.NomMachineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServeur_POPNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Serveur_POPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServeur_POPNull()
            Me(Me.tableUTILISATEURS.Serveur_POPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsServeur_SMTPNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Serveur_SMTPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetServeur_SMTPNull()
            Me(Me.tableUTILISATEURS.Serveur_SMTPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsLogin_Serveur_POPNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Login_Serveur_POPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetLogin_Serveur_POPNull()
            Me(Me.tableUTILISATEURS.Login_Serveur_POPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPassword_Serveur_POPNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Password_Serveur_POPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPassword_Serveur_POPNull()
            Me(Me.tableUTILISATEURS.Password_Serveur_POPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsBal_OutlookNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Bal_OutlookColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetBal_OutlookNull()
            Me(Me.tableUTILISATEURS.Bal_OutlookColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Synchro_CalendrierNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Synchro_CalendrierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Synchro_CalendrierNull()
            Me(Me.tableUTILISATEURS.Activer_Synchro_CalendrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Synchro_ContactNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Synchro_ContactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Synchro_ContactNull()
            Me(Me.tableUTILISATEURS.Activer_Synchro_ContactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Alerte_NotesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Alerte_NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Alerte_NotesNull()
            Me(Me.tableUTILISATEURS.Activer_Alerte_NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Alerte_ConnexionNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Alerte_ConnexionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Alerte_ConnexionNull()
            Me(Me.tableUTILISATEURS.Activer_Alerte_ConnexionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Alerte_MessagesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Alerte_MessagesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Alerte_MessagesNull()
            Me(Me.tableUTILISATEURS.Activer_Alerte_MessagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Alerte_ActivitesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Alerte_ActivitesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Alerte_ActivitesNull()
            Me(Me.tableUTILISATEURS.Activer_Alerte_ActivitesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Alerte_LibresNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Alerte_LibresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Alerte_LibresNull()
            Me(Me.tableUTILISATEURS.Activer_Alerte_LibresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAlerte_transparenceNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Alerte_transparenceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAlerte_transparenceNull()
            Me(Me.tableUTILISATEURS.Alerte_transparenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAlerte_delaiNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Alerte_delaiColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAlerte_delaiNull()
            Me(Me.tableUTILISATEURS.Alerte_delaiColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFermeture_Manuelle_Alerte_NotesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFermeture_Manuelle_Alerte_NotesNull()
            Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_NotesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFermeture_Manuelle_Alerte_ConnexionNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ConnexionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFermeture_Manuelle_Alerte_ConnexionNull()
            Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ConnexionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFermeture_Manuelle_Alerte_MessagesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_MessagesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFermeture_Manuelle_Alerte_MessagesNull()
            Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_MessagesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFermeture_Manuelle_Alerte_ActivitesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ActivitesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFermeture_Manuelle_Alerte_ActivitesNull()
            Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_ActivitesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsFermeture_Manuelle_Alerte_LibresNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_LibresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetFermeture_Manuelle_Alerte_LibresNull()
            Me(Me.tableUTILISATEURS.Fermeture_Manuelle_Alerte_LibresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsActiver_Synchro_MessageNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Activer_Synchro_MessageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetActiver_Synchro_MessageNull()
            Me(Me.tableUTILISATEURS.Activer_Synchro_MessageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsTemps_Synchro_MessageNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Temps_Synchro_MessageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetTemps_Synchro_MessageNull()
            Me(Me.tableUTILISATEURS.Temps_Synchro_MessageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReprendre_Message_OriginalNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Reprendre_Message_OriginalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReprendre_Message_OriginalNull()
            Me(Me.tableUTILISATEURS.Reprendre_Message_OriginalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsConfirmer_AR_MessageNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.Confirmer_AR_MessageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetConfirmer_AR_MessageNull()
            Me(Me.tableUTILISATEURS.Confirmer_AR_MessageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsoutlookMessagerieDefautNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.outlookMessagerieDefautColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetoutlookMessagerieDefautNull()
            Me(Me.tableUTILISATEURS.outlookMessagerieDefautColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPortServeurNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PortServeurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPortServeurNull()
            Me(Me.tableUTILISATEURS.PortServeurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPopsslNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.PopsslColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPopsslNull()
            Me(Me.tableUTILISATEURS.PopsslColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsGarderMessageServeurNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.GarderMessageServeurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetGarderMessageServeurNull()
            Me(Me.tableUTILISATEURS.GarderMessageServeurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInsererSignatureMailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.InsererSignatureMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInsererSignatureMailNull()
            Me(Me.tableUTILISATEURS.InsererSignatureMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSignatureMailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.SignatureMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSignatureMailNull()
            Me(Me.tableUTILISATEURS.SignatureMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsEnteteMailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.EnteteMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetEnteteMailNull()
            Me(Me.tableUTILISATEURS.EnteteMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInsererEnteteMailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.InsererEnteteMailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInsererEnteteMailNull()
            Me(Me.tableUTILISATEURS.InsererEnteteMailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsoptionsSynchroContactsGmailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.optionsSynchroContactsGmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetoptionsSynchroContactsGmailNull()
            Me(Me.tableUTILISATEURS.optionsSynchroContactsGmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsoptionsSynchroCalendrierGmailNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.optionsSynchroCalendrierGmailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetoptionsSynchroCalendrierGmailNull()
            Me(Me.tableUTILISATEURS.optionsSynchroCalendrierGmailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDroitsCalendrierNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.DroitsCalendrierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDroitsCalendrierNull()
            Me(Me.tableUTILISATEURS.DroitsCalendrierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookDossiersSynchronisationNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookDossiersSynchronisationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookDossiersSynchronisationNull()
            Me(Me.tableUTILISATEURS.OutlookDossiersSynchronisationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookSynchroniserContactsArchivesNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookSynchroniserContactsArchivesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookSynchroniserContactsArchivesNull()
            Me(Me.tableUTILISATEURS.OutlookSynchroniserContactsArchivesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookAjouterContactsDansOutlookNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookAjouterContactsDansOutlookColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookAjouterContactsDansOutlookNull()
            Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansOutlookColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookAjouterContactsDansValneniaNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookAjouterContactsDansValneniaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookAjouterContactsDansValneniaNull()
            Me(Me.tableUTILISATEURS.OutlookAjouterContactsDansValneniaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookSupprimerContactsDansOutlookNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookSupprimerContactsDansOutlookColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookSupprimerContactsDansOutlookNull()
            Me(Me.tableUTILISATEURS.OutlookSupprimerContactsDansOutlookColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOutlookDossierAjoutContactNull() As Boolean
            Return Me.IsNull(Me.tableUTILISATEURS.OutlookDossierAjoutContactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOutlookDossierAjoutContactNull()
            Me(Me.tableUTILISATEURS.OutlookDossierAjoutContactColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class UTILISATEURSRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As UTILISATEURSRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As UTILISATEURSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As UTILISATEURSRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
