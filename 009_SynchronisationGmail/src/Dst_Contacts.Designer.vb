Option Strict Off
Option Explicit On

Partial Public Class Dst_Contacts
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CONTACTDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACTRow)
        
        Private columnIdContact As Global.System.Data.DataColumn
        
        Private columnCodeContact As Global.System.Data.DataColumn
        
        Private columnNom As Global.System.Data.DataColumn
        
        Private columnPrenom As Global.System.Data.DataColumn
        
        Private columnTitre As Global.System.Data.DataColumn
        
        Private columnSociete As Global.System.Data.DataColumn
        
        Private columnAffiche_Comme As Global.System.Data.DataColumn
        
        Private columnPageWeb As Global.System.Data.DataColumn
        
        Private columnAdresse_IM As Global.System.Data.DataColumn
        
        Private columnImage As Global.System.Data.DataColumn
        
        Private columnNotes As Global.System.Data.DataColumn
        
        Private columnChiffre_Affaire As Global.System.Data.DataColumn
        
        Private columnSIREN As Global.System.Data.DataColumn
        
        Private columnSIRET As Global.System.Data.DataColumn
        
        Private columnNumTVA As Global.System.Data.DataColumn
        
        Private columnFonction As Global.System.Data.DataColumn
        
        Private columnService As Global.System.Data.DataColumn
        
        Private columnBureau As Global.System.Data.DataColumn
        
        Private columnPoste As Global.System.Data.DataColumn
        
        Private columnTel_Bureau As Global.System.Data.DataColumn
        
        Private columnTel_Bureau_2 As Global.System.Data.DataColumn
        
        Private columnTel_Telecopie As Global.System.Data.DataColumn
        
        Private columnTel_Telecopie_2 As Global.System.Data.DataColumn
        
        Private columnTel_Domicile As Global.System.Data.DataColumn
        
        Private columnTel_Domicile_2 As Global.System.Data.DataColumn
        
        Private columnTel_Mobile As Global.System.Data.DataColumn
        
        Private columnTel_Mobile_2 As Global.System.Data.DataColumn
        
        Private columnTel_Principal As Global.System.Data.DataColumn
        
        Private columnTypeTel_1 As Global.System.Data.DataColumn
        
        Private columnTypeTel_2 As Global.System.Data.DataColumn
        
        Private columnTypeTel_3 As Global.System.Data.DataColumn
        
        Private columnTypeTel_4 As Global.System.Data.DataColumn
        
        Private columnTypeAdresse As Global.System.Data.DataColumn
        
        Private columnTypeMail As Global.System.Data.DataColumn
        
        Private columnMail_1 As Global.System.Data.DataColumn
        
        Private columnMail_2 As Global.System.Data.DataColumn
        
        Private columnMail_3 As Global.System.Data.DataColumn
        
        Private columnRue_Bureau As Global.System.Data.DataColumn
        
        Private columnRue_Domicile As Global.System.Data.DataColumn
        
        Private columnRue_Autre As Global.System.Data.DataColumn
        
        Private columnCP_Bureau As Global.System.Data.DataColumn
        
        Private columnCP_Autre As Global.System.Data.DataColumn
        
        Private columnCP_Domicile As Global.System.Data.DataColumn
        
        Private columnVille_Bureau As Global.System.Data.DataColumn
        
        Private columnVille_Domicile As Global.System.Data.DataColumn
        
        Private columnVille_Autre As Global.System.Data.DataColumn
        
        Private columnType_AdressePostale As Global.System.Data.DataColumn
        
        Private columnDept_Bureau As Global.System.Data.DataColumn
        
        Private columnDept_Domicile As Global.System.Data.DataColumn
        
        Private columnDept_Autre As Global.System.Data.DataColumn
        
        Private columnArchive As Global.System.Data.DataColumn
        
        Private columnDateModif As Global.System.Data.DataColumn
        
        Private columnOutlookId As Global.System.Data.DataColumn
        
        Private columnModificationOutlook As Global.System.Data.DataColumn
        
        Private columnCategories As Global.System.Data.DataColumn
        
        Private columnNomDossierContact As Global.System.Data.DataColumn
        
        Private columnContactPrive As Global.System.Data.DataColumn
        
        Private columnLoginCreateur As Global.System.Data.DataColumn
        
        Private columnDateModifInfosContactspourSynchro As Global.System.Data.DataColumn
        
        Private columnBlnImageModifeepourSynchro As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Mail_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Mail_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Rue_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Bureau
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Rue_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Domicile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Rue_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue_Autre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CP_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Bureau
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CP_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Autre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CP_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCP_Domicile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Ville_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Bureau
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Ville_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Domicile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Ville_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille_Autre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Type_AdressePostaleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType_AdressePostale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Dept_BureauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Bureau
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Dept_DomicileColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Domicile
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Dept_AutreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDept_Autre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ArchiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateModifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OutlookIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOutlookId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ModificationOutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModificationOutlook
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property CategoriesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategories
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NomDossierContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomDossierContact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ContactPriveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContactPrive
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LoginCreateurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginCreateur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DateModifInfosContactspourSynchroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModifInfosContactspourSynchro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BlnImageModifeepourSynchroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBlnImageModifeepourSynchro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(False)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACTRow
            Get
                Return CType(Me.Rows(index),CONTACTRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CONTACTRowChanging As CONTACTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CONTACTRowChanged As CONTACTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CONTACTRowDeleting As CONTACTRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event CONTACTRowDeleted As CONTACTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddCONTACTRow(ByVal row As CONTACTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddCONTACTRow( _
                    ByVal CodeContact As String,  _
                    ByVal Nom As String,  _
                    ByVal Prenom As String,  _
                    ByVal Titre As String,  _
                    ByVal Societe As String,  _
                    ByVal Affiche_Comme As String,  _
                    ByVal PageWeb As String,  _
                    ByVal Adresse_IM As String,  _
                    ByVal Image() As Byte,  _
                    ByVal Notes As String,  _
                    ByVal Chiffre_Affaire As Decimal,  _
                    ByVal SIREN As String,  _
                    ByVal SIRET As String,  _
                    ByVal NumTVA As String,  _
                    ByVal Fonction As String,  _
                    ByVal Service As String,  _
                    ByVal Bureau As String,  _
                    ByVal Poste As String,  _
                    ByVal Tel_Bureau As String,  _
                    ByVal Tel_Bureau_2 As String,  _
                    ByVal Tel_Telecopie As String,  _
                    ByVal Tel_Telecopie_2 As String,  _
                    ByVal Tel_Domicile As String,  _
                    ByVal Tel_Domicile_2 As String,  _
                    ByVal Tel_Mobile As String,  _
                    ByVal Tel_Mobile_2 As String,  _
                    ByVal Tel_Principal As String,  _
                    ByVal TypeTel_1 As Short,  _
                    ByVal TypeTel_2 As Short,  _
                    ByVal TypeTel_3 As Short,  _
                    ByVal TypeTel_4 As Short,  _
                    ByVal TypeAdresse As Short,  _
                    ByVal TypeMail As Short,  _
                    ByVal Mail_1 As String,  _
                    ByVal Mail_2 As String,  _
                    ByVal Mail_3 As String,  _
                    ByVal Rue_Bureau As String,  _
                    ByVal Rue_Domicile As String,  _
                    ByVal Rue_Autre As String,  _
                    ByVal CP_Bureau As String,  _
                    ByVal CP_Autre As String,  _
                    ByVal CP_Domicile As String,  _
                    ByVal Ville_Bureau As String,  _
                    ByVal Ville_Domicile As String,  _
                    ByVal Ville_Autre As String,  _
                    ByVal Type_AdressePostale As Short,  _
                    ByVal Dept_Bureau As String,  _
                    ByVal Dept_Domicile As String,  _
                    ByVal Dept_Autre As String,  _
                    ByVal Archive As Boolean,  _
                    ByVal DateModif As Date,  _
                    ByVal OutlookId As String,  _
                    ByVal ModificationOutlook As Boolean,  _
                    ByVal Categories As String,  _
                    ByVal NomDossierContact As String,  _
                    ByVal ContactPrive As Boolean,  _
                    ByVal LoginCreateur As String,  _
                    ByVal DateModifInfosContactspourSynchro As Date,  _
                    ByVal BlnImageModifeepourSynchro As Boolean) As CONTACTRow
            Dim rowCONTACTRow As CONTACTRow = CType(Me.NewRow,CONTACTRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, CodeContact, Nom, Prenom, Titre, Societe, Affiche_Comme, PageWeb, Adresse_IM, Image, Notes, Chiffre_Affaire, SIREN, SIRET, NumTVA, Fonction, Service, Bureau, Poste, Tel_Bureau, Tel_Bureau_2, Tel_Telecopie, Tel_Telecopie_2, Tel_Domicile, Tel_Domicile_2, Tel_Mobile, Tel_Mobile_2, Tel_Principal, TypeTel_1, TypeTel_2, TypeTel_3, TypeTel_4, TypeAdresse, TypeMail, Mail_1, Mail_2, Mail_3, Rue_Bureau, Rue_Domicile, Rue_Autre, CP_Bureau, CP_Autre, CP_Domicile, Ville_Bureau, Ville_Domicile, Ville_Autre, Type_AdressePostale, Dept_Bureau, Dept_Domicile, Dept_Autre, Archive, DateModif, OutlookId, ModificationOutlook, Categories, NomDossierContact, ContactPrive, LoginCreateur, DateModifInfosContactspourSynchro, BlnImageModifeepourSynchro}
            rowCONTACTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCONTACTRow)
            Return rowCONTACTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByIdContact(ByVal IdContact As Integer) As CONTACTRow
            Return CType(Me.Rows.Find(New Object() {IdContact}),CONTACTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACTDataTable = CType(MyBase.Clone,CONTACTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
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
            Me.columnCP_Autre = MyBase.Columns("CP_Autre")
            Me.columnCP_Domicile = MyBase.Columns("CP_Domicile")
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
    
End Class
