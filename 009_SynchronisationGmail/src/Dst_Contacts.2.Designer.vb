Option Strict Off
Option Explicit On

Partial Public Class Dst_Contacts
    Inherits Global.System.Data.DataSet

    Partial Public Class CONTACTDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACTRow)

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Private Sub InitClass()
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnCodeContact = New Global.System.Data.DataColumn("CodeContact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeContact)
            Me.columnNom = New Global.System.Data.DataColumn("Nom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom)
            Me.columnPrenom = New Global.System.Data.DataColumn("Prenom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrenom)
            Me.columnTitre = New Global.System.Data.DataColumn("Titre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitre)
            Me.columnSociete = New Global.System.Data.DataColumn("Societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSociete)
            Me.columnAffiche_Comme = New Global.System.Data.DataColumn("Affiche_Comme", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAffiche_Comme)
            Me.columnPageWeb = New Global.System.Data.DataColumn("PageWeb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPageWeb)
            Me.columnAdresse_IM = New Global.System.Data.DataColumn("Adresse_IM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdresse_IM)
            Me.columnImage = New Global.System.Data.DataColumn("Image", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImage)
            Me.columnNotes = New Global.System.Data.DataColumn("Notes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNotes)
            Me.columnChiffre_Affaire = New Global.System.Data.DataColumn("Chiffre_Affaire", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChiffre_Affaire)
            Me.columnSIREN = New Global.System.Data.DataColumn("SIREN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIREN)
            Me.columnSIRET = New Global.System.Data.DataColumn("SIRET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIRET)
            Me.columnNumTVA = New Global.System.Data.DataColumn("NumTVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumTVA)
            Me.columnFonction = New Global.System.Data.DataColumn("Fonction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFonction)
            Me.columnService = New Global.System.Data.DataColumn("Service", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnService)
            Me.columnBureau = New Global.System.Data.DataColumn("Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBureau)
            Me.columnPoste = New Global.System.Data.DataColumn("Poste", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoste)
            Me.columnTel_Bureau = New Global.System.Data.DataColumn("Tel_Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Bureau)
            Me.columnTel_Bureau_2 = New Global.System.Data.DataColumn("Tel_Bureau_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Bureau_2)
            Me.columnTel_Telecopie = New Global.System.Data.DataColumn("Tel_Telecopie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Telecopie)
            Me.columnTel_Telecopie_2 = New Global.System.Data.DataColumn("Tel_Telecopie_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Telecopie_2)
            Me.columnTel_Domicile = New Global.System.Data.DataColumn("Tel_Domicile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Domicile)
            Me.columnTel_Domicile_2 = New Global.System.Data.DataColumn("Tel_Domicile_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Domicile_2)
            Me.columnTel_Mobile = New Global.System.Data.DataColumn("Tel_Mobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Mobile)
            Me.columnTel_Mobile_2 = New Global.System.Data.DataColumn("Tel_Mobile_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Mobile_2)
            Me.columnTel_Principal = New Global.System.Data.DataColumn("Tel_Principal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTel_Principal)
            Me.columnTypeTel_1 = New Global.System.Data.DataColumn("TypeTel_1", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeTel_1)
            Me.columnTypeTel_2 = New Global.System.Data.DataColumn("TypeTel_2", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeTel_2)
            Me.columnTypeTel_3 = New Global.System.Data.DataColumn("TypeTel_3", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeTel_3)
            Me.columnTypeTel_4 = New Global.System.Data.DataColumn("TypeTel_4", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeTel_4)
            Me.columnTypeAdresse = New Global.System.Data.DataColumn("TypeAdresse", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeAdresse)
            Me.columnTypeMail = New Global.System.Data.DataColumn("TypeMail", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeMail)
            Me.columnMail_1 = New Global.System.Data.DataColumn("Mail_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail_1)
            Me.columnMail_2 = New Global.System.Data.DataColumn("Mail_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail_2)
            Me.columnMail_3 = New Global.System.Data.DataColumn("Mail_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail_3)
            Me.columnRue_Bureau = New Global.System.Data.DataColumn("Rue_Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRue_Bureau)
            Me.columnRue_Domicile = New Global.System.Data.DataColumn("Rue_Domicile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRue_Domicile)
            Me.columnRue_Autre = New Global.System.Data.DataColumn("Rue_Autre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRue_Autre)
            Me.columnCP_Bureau = New Global.System.Data.DataColumn("CP_Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCP_Bureau)
            Me.columnCP_Autre = New Global.System.Data.DataColumn("CP_Autre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCP_Autre)
            Me.columnCP_Domicile = New Global.System.Data.DataColumn("CP_Domicile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCP_Domicile)
            Me.columnVille_Bureau = New Global.System.Data.DataColumn("Ville_Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVille_Bureau)
            Me.columnVille_Domicile = New Global.System.Data.DataColumn("Ville_Domicile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVille_Domicile)
            Me.columnVille_Autre = New Global.System.Data.DataColumn("Ville_Autre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVille_Autre)
            Me.columnType_AdressePostale = New Global.System.Data.DataColumn("Type_AdressePostale", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType_AdressePostale)
            Me.columnDept_Bureau = New Global.System.Data.DataColumn("Dept_Bureau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDept_Bureau)
            Me.columnDept_Domicile = New Global.System.Data.DataColumn("Dept_Domicile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDept_Domicile)
            Me.columnDept_Autre = New Global.System.Data.DataColumn("Dept_Autre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDept_Autre)
            Me.columnArchive = New Global.System.Data.DataColumn("Archive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArchive)
            Me.columnDateModif = New Global.System.Data.DataColumn("DateModif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateModif)
            Me.columnOutlookId = New Global.System.Data.DataColumn("OutlookId", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOutlookId)
            Me.columnModificationOutlook = New Global.System.Data.DataColumn("ModificationOutlook", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnModificationOutlook)
            Me.columnCategories = New Global.System.Data.DataColumn("Categories", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategories)
            Me.columnNomDossierContact = New Global.System.Data.DataColumn("NomDossierContact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomDossierContact)
            Me.columnContactPrive = New Global.System.Data.DataColumn("ContactPrive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContactPrive)
            Me.columnLoginCreateur = New Global.System.Data.DataColumn("LoginCreateur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginCreateur)
            Me.columnDateModifInfosContactspourSynchro = New Global.System.Data.DataColumn("DateModifInfosContactspourSynchro", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateModifInfosContactspourSynchro)
            Me.columnBlnImageModifeepourSynchro = New Global.System.Data.DataColumn("BlnImageModifeepourSynchro", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBlnImageModifeepourSynchro)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdContact}, True))
            Me.columnIdContact.AutoIncrement = True
            Me.columnIdContact.AllowDBNull = False
            Me.columnIdContact.ReadOnly = True
            Me.columnIdContact.Unique = True
            Me.columnCodeContact.MaxLength = 80
            Me.columnNom.MaxLength = 255
            Me.columnPrenom.MaxLength = 255
            Me.columnTitre.MaxLength = 255
            Me.columnSociete.MaxLength = 255
            Me.columnAffiche_Comme.MaxLength = 255
            Me.columnPageWeb.MaxLength = 255
            Me.columnAdresse_IM.MaxLength = 50
            Me.columnNotes.MaxLength = 2147483647
            Me.columnSIREN.MaxLength = 11
            Me.columnSIRET.MaxLength = 17
            Me.columnNumTVA.MaxLength = 17
            Me.columnFonction.MaxLength = 50
            Me.columnService.MaxLength = 50
            Me.columnBureau.MaxLength = 50
            Me.columnPoste.MaxLength = 50
            Me.columnTel_Bureau.MaxLength = 25
            Me.columnTel_Bureau_2.MaxLength = 25
            Me.columnTel_Telecopie.MaxLength = 25
            Me.columnTel_Telecopie_2.MaxLength = 25
            Me.columnTel_Domicile.MaxLength = 25
            Me.columnTel_Domicile_2.MaxLength = 25
            Me.columnTel_Mobile.MaxLength = 25
            Me.columnTel_Mobile_2.MaxLength = 25
            Me.columnTel_Principal.MaxLength = 25
            Me.columnMail_1.MaxLength = 255
            Me.columnMail_2.MaxLength = 255
            Me.columnMail_3.MaxLength = 255
            Me.columnRue_Bureau.MaxLength = 255
            Me.columnRue_Domicile.MaxLength = 255
            Me.columnRue_Autre.MaxLength = 255
            Me.columnCP_Bureau.MaxLength = 8
            Me.columnCP_Autre.MaxLength = 8
            Me.columnCP_Domicile.MaxLength = 8
            Me.columnVille_Bureau.MaxLength = 50
            Me.columnVille_Domicile.MaxLength = 50
            Me.columnVille_Autre.MaxLength = 50
            Me.columnDept_Bureau.MaxLength = 50
            Me.columnDept_Domicile.MaxLength = 50
            Me.columnDept_Autre.MaxLength = 50
            Me.columnOutlookId.MaxLength = 255
            Me.columnCategories.MaxLength = 2147483647
            Me.columnNomDossierContact.MaxLength = 255
            Me.columnLoginCreateur.MaxLength = 40
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Function NewCONTACTRow() As CONTACTRow
            Return CType(Me.NewRow, CONTACTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACTRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.CONTACTRowChangedEvent) Is Nothing) Then
                RaiseEvent CONTACTRowChanged(Me, New CONTACTRowChangeEvent(CType(e.Row, CONTACTRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.CONTACTRowChangingEvent) Is Nothing) Then
                RaiseEvent CONTACTRowChanging(Me, New CONTACTRowChangeEvent(CType(e.Row, CONTACTRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.CONTACTRowDeletedEvent) Is Nothing) Then
                RaiseEvent CONTACTRowDeleted(Me, New CONTACTRowChangeEvent(CType(e.Row, CONTACTRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.CONTACTRowDeletingEvent) Is Nothing) Then
                RaiseEvent CONTACTRowDeleting(Me, New CONTACTRowChangeEvent(CType(e.Row, CONTACTRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub RemoveCONTACTRow(ByVal row As CONTACTRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Dst_Contacts = New Dst_Contacts()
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
            attribute2.FixedValue = "CONTACTDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class CONTACT_INTERLOCUTEURDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACT_INTERLOCUTEURRow)

        Private columnIdInterlocuteur As Global.System.Data.DataColumn

        Private columnLibelle As Global.System.Data.DataColumn

        Private columnCommentaire As Global.System.Data.DataColumn

        Private columnIdContact As Global.System.Data.DataColumn

        Private columnTelephone As Global.System.Data.DataColumn

        Private columnMail As Global.System.Data.DataColumn

        Private columnTelMobile As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT_INTERLOCUTEUR"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property IdInterlocuteurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdInterlocuteur
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property CommentaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCommentaire
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property TelephoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelephone
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property MailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public ReadOnly Property TelMobileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelMobile
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACT_INTERLOCUTEURRow
            Get
                Return CType(Me.Rows(index), CONTACT_INTERLOCUTEURRow)
            End Get
        End Property

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event CONTACT_INTERLOCUTEURRowChanging As CONTACT_INTERLOCUTEURRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event CONTACT_INTERLOCUTEURRowChanged As CONTACT_INTERLOCUTEURRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event CONTACT_INTERLOCUTEURRowDeleting As CONTACT_INTERLOCUTEURRowChangeEventHandler

        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Event CONTACT_INTERLOCUTEURRowDeleted As CONTACT_INTERLOCUTEURRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Sub AddCONTACT_INTERLOCUTEURRow(ByVal row As CONTACT_INTERLOCUTEURRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")> _
        Public Overloads Function AddCONTACT_INTERLOCUTEURRow(ByVal Libelle As String, ByVal Commentaire As String, ByVal parentCONTACTRowByFK_CONTACT_INTERLOCUTEUR_CONTACT As CONTACTRow, ByVal Telephone As String, ByVal Mail As String, ByVal TelMobile As String) As CONTACT_INTERLOCUTEURRow
            Dim rowCONTACT_INTERLOCUTEURRow As CONTACT_INTERLOCUTEURRow = CType(Me.NewRow, CONTACT_INTERLOCUTEURRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Libelle, Commentaire, Nothing, Telephone, Mail, TelMobile}
            If (Not (parentCONTACTRowByFK_CONTACT_INTERLOCUTEUR_CONTACT) Is Nothing) Then
                columnValuesArray(3) = parentCONTACTRowByFK_CONTACT_INTERLOCUTEUR_CONTACT(0)
            End If
            rowCONTACT_INTERLOCUTEURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCONTACT_INTERLOCUTEURRow)
            Return rowCONTACT_INTERLOCUTEURRow
        End Function

    End Class

End Class
