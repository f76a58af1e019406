' The rest of the typed DataSet dst_Affaire (the code the DataSet designer generates from its schema): the tables,
' rows and change events that the other pieces of dst_Affaire do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_Affaire")>  _
Partial Public Class dst_Affaire
    Inherits Global.System.Data.DataSet
    Private tableAFFAIRE As AFFAIREDataTable
    Private tableAFFAIRE_RECENTE As AFFAIRE_RECENTEDataTable
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property AFFAIRE() As AFFAIREDataTable
        Get
            Return Me.tableAFFAIRE
        End Get
    End Property
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property AFFAIRE_RECENTE() As AFFAIRE_RECENTEDataTable
        Get
            Return Me.tableAFFAIRE_RECENTE
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_Affaire = CType(MyBase.Clone,dst_Affaire)
        cln.InitVars()
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableAFFAIRE = CType(MyBase.Tables("AFFAIRE"),AFFAIREDataTable)
        If (Not (Me.tableAFFAIRE) Is Nothing) Then
            Me.tableAFFAIRE.InitVars()
        End If
        Me.tableAFFAIRE_RECENTE = CType(MyBase.Tables("AFFAIRE_RECENTE"),AFFAIRE_RECENTEDataTable)
        If (Not (Me.tableAFFAIRE_RECENTE) Is Nothing) Then
            Me.tableAFFAIRE_RECENTE.InitVars()
        End If
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dst_Affaire"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.tableAFFAIRE = New AFFAIREDataTable()
        MyBase.Tables.Add(Me.tableAFFAIRE)
        Me.tableAFFAIRE_RECENTE = New AFFAIRE_RECENTEDataTable()
        MyBase.Tables.Add(Me.tableAFFAIRE_RECENTE)
    End Sub
    Partial Public Class AFFAIREDataTable
        Inherits Global.System.Data.TypedTableBase(Of AFFAIRERow)
        Private columnIdAffaire As Global.System.Data.DataColumn
        Private columnCodeAffaire As Global.System.Data.DataColumn
        Private columnNomAffaire As Global.System.Data.DataColumn
        Private columnDossierClassement As Global.System.Data.DataColumn
        Private columnNomDossierAffaire As Global.System.Data.DataColumn
        Private columnDateCreation As Global.System.Data.DataColumn
        Private columnDateModif As Global.System.Data.DataColumn
        Private columnDateFin As Global.System.Data.DataColumn
        Private columnLoginAjout As Global.System.Data.DataColumn
        Private columnEtatAffaire As Global.System.Data.DataColumn
        Private columnCategorieAffaire As Global.System.Data.DataColumn
        Private columnAffairePublic As Global.System.Data.DataColumn
        Private columnProspect As Global.System.Data.DataColumn
        Private columnArchive As Global.System.Data.DataColumn
        Private columnComparaisonAvecBudget As Global.System.Data.DataColumn
        Private columnDescriptif As Global.System.Data.DataColumn
        Private columnRue As Global.System.Data.DataColumn
        Private columnCodePostal As Global.System.Data.DataColumn
        Private columnVille As Global.System.Data.DataColumn
        Private columnDepartement As Global.System.Data.DataColumn
        Private columnPays As Global.System.Data.DataColumn
        Private columnTelephoneChantier As Global.System.Data.DataColumn
        Private columnAgence As Global.System.Data.DataColumn
        Private columnTypeTravaux As Global.System.Data.DataColumn
        Private columnBudget As Global.System.Data.DataColumn
        Private columnTypeMission As Global.System.Data.DataColumn
        Private columnClassement As Global.System.Data.DataColumn
        Private columnDossier_Allplan As Global.System.Data.DataColumn
        Private columnHeureTravaillee As Global.System.Data.DataColumn
        Private columnIdImportance As Global.System.Data.DataColumn
        Private columnIdPhase As Global.System.Data.DataColumn
        Private columnLoginResponsableAffaire As Global.System.Data.DataColumn
        Private columnTerrain As Global.System.Data.DataColumn
        Private columnSuperficieSHON As Global.System.Data.DataColumn
        Private columnTempsGlobal As Global.System.Data.DataColumn
        Private columnNomDossierAffaireOrigine As Global.System.Data.DataColumn
        Private columnDateDebut As Global.System.Data.DataColumn
        Private columnAffaireMultiDoc As Global.System.Data.DataColumn
        Private columnNumero_Pc As Global.System.Data.DataColumn
        Private columnCouleur_Affaire As Global.System.Data.DataColumn
        Private columnDemarcheQualite As Global.System.Data.DataColumn
        Private columnSITUATION_Apparence_Grid As Global.System.Data.DataColumn
        Private columnSITUATION_Date_Demarrage As Global.System.Data.DataColumn
        Private columnSITUATION_Date_Reception_Prevue As Global.System.Data.DataColumn
        Private columnSITUATION_Date_Reception_Effective As Global.System.Data.DataColumn
        Private columnImage_Affaire As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New()
            Me.TableName = "AFFAIRE"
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
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
            End Get
        End Property
        Public ReadOnly Property CodeAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeAffaire
            End Get
        End Property
        Public ReadOnly Property NomAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomAffaire
            End Get
        End Property
        Public ReadOnly Property DossierClassementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDossierClassement
            End Get
        End Property
        Public ReadOnly Property NomDossierAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomDossierAffaire
            End Get
        End Property
        Public ReadOnly Property DateCreationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateCreation
            End Get
        End Property
        Public ReadOnly Property DateModifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModif
            End Get
        End Property
        Public ReadOnly Property DateFinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateFin
            End Get
        End Property
        Public ReadOnly Property LoginAjoutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginAjout
            End Get
        End Property
        Public ReadOnly Property EtatAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEtatAffaire
            End Get
        End Property
        Public ReadOnly Property CategorieAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCategorieAffaire
            End Get
        End Property
        Public ReadOnly Property AffairePublicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAffairePublic
            End Get
        End Property
        Public ReadOnly Property ProspectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProspect
            End Get
        End Property
        Public ReadOnly Property ArchiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchive
            End Get
        End Property
        Public ReadOnly Property ComparaisonAvecBudgetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComparaisonAvecBudget
            End Get
        End Property
        Public ReadOnly Property DescriptifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescriptif
            End Get
        End Property
        Public ReadOnly Property RueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRue
            End Get
        End Property
        Public ReadOnly Property CodePostalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodePostal
            End Get
        End Property
        Public ReadOnly Property VilleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVille
            End Get
        End Property
        Public ReadOnly Property DepartementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepartement
            End Get
        End Property
        Public ReadOnly Property PaysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPays
            End Get
        End Property
        Public ReadOnly Property TelephoneChantierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTelephoneChantier
            End Get
        End Property
        Public ReadOnly Property AgenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAgence
            End Get
        End Property
        Public ReadOnly Property TypeTravauxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeTravaux
            End Get
        End Property
        Public ReadOnly Property BudgetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBudget
            End Get
        End Property
        Public ReadOnly Property TypeMissionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeMission
            End Get
        End Property
        Public ReadOnly Property ClassementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassement
            End Get
        End Property
        Public ReadOnly Property Dossier_AllplanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDossier_Allplan
            End Get
        End Property
        Public ReadOnly Property HeureTravailleeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeureTravaillee
            End Get
        End Property
        Public ReadOnly Property IdImportanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdImportance
            End Get
        End Property
        Public ReadOnly Property IdPhaseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdPhase
            End Get
        End Property
        Public ReadOnly Property LoginResponsableAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginResponsableAffaire
            End Get
        End Property
        Public ReadOnly Property TerrainColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTerrain
            End Get
        End Property
        Public ReadOnly Property SuperficieSHONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSuperficieSHON
            End Get
        End Property
        Public ReadOnly Property TempsGlobalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTempsGlobal
            End Get
        End Property
        Public ReadOnly Property NomDossierAffaireOrigineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomDossierAffaireOrigine
            End Get
        End Property
        Public ReadOnly Property DateDebutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateDebut
            End Get
        End Property
        Public ReadOnly Property AffaireMultiDocColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAffaireMultiDoc
            End Get
        End Property
        Public ReadOnly Property Numero_PcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumero_Pc
            End Get
        End Property
        Public ReadOnly Property Couleur_AffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCouleur_Affaire
            End Get
        End Property
        Public ReadOnly Property DemarcheQualiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDemarcheQualite
            End Get
        End Property
        Public ReadOnly Property SITUATION_Apparence_GridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITUATION_Apparence_Grid
            End Get
        End Property
        Public ReadOnly Property SITUATION_Date_DemarrageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITUATION_Date_Demarrage
            End Get
        End Property
        Public ReadOnly Property SITUATION_Date_Reception_PrevueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITUATION_Date_Reception_Prevue
            End Get
        End Property
        Public ReadOnly Property SITUATION_Date_Reception_EffectiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITUATION_Date_Reception_Effective
            End Get
        End Property
        Public ReadOnly Property Image_AffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImage_Affaire
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As AFFAIRERow
            Get
                Return CType(Me.Rows(index),AFFAIRERow)
            End Get
        End Property
        Public Event AFFAIRERowChanging As AFFAIRERowChangeEventHandler
        Public Event AFFAIRERowChanged As AFFAIRERowChangeEventHandler
        Public Event AFFAIRERowDeleting As AFFAIRERowChangeEventHandler
        Public Event AFFAIRERowDeleted As AFFAIRERowChangeEventHandler
        Public Overloads Sub AddAFFAIRERow(ByVal row As AFFAIRERow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByIdAffaire(ByVal IdAffaire As Integer) As AFFAIRERow
            Return CType(Me.Rows.Find(New Object() {IdAffaire}),AFFAIRERow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AFFAIREDataTable = CType(MyBase.Clone,AFFAIREDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AFFAIREDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnIdAffaire = MyBase.Columns("IdAffaire")
            Me.columnCodeAffaire = MyBase.Columns("CodeAffaire")
            Me.columnNomAffaire = MyBase.Columns("NomAffaire")
            Me.columnDossierClassement = MyBase.Columns("DossierClassement")
            Me.columnNomDossierAffaire = MyBase.Columns("NomDossierAffaire")
            Me.columnDateCreation = MyBase.Columns("DateCreation")
            Me.columnDateModif = MyBase.Columns("DateModif")
            Me.columnDateFin = MyBase.Columns("DateFin")
            Me.columnLoginAjout = MyBase.Columns("LoginAjout")
            Me.columnEtatAffaire = MyBase.Columns("EtatAffaire")
            Me.columnCategorieAffaire = MyBase.Columns("CategorieAffaire")
            Me.columnAffairePublic = MyBase.Columns("AffairePublic")
            Me.columnProspect = MyBase.Columns("Prospect")
            Me.columnArchive = MyBase.Columns("Archive")
            Me.columnComparaisonAvecBudget = MyBase.Columns("ComparaisonAvecBudget")
            Me.columnDescriptif = MyBase.Columns("Descriptif")
            Me.columnRue = MyBase.Columns("Rue")
            Me.columnCodePostal = MyBase.Columns("CodePostal")
            Me.columnVille = MyBase.Columns("Ville")
            Me.columnDepartement = MyBase.Columns("Departement")
            Me.columnPays = MyBase.Columns("Pays")
            Me.columnTelephoneChantier = MyBase.Columns("TelephoneChantier")
            Me.columnAgence = MyBase.Columns("Agence")
            Me.columnTypeTravaux = MyBase.Columns("TypeTravaux")
            Me.columnBudget = MyBase.Columns("Budget")
            Me.columnTypeMission = MyBase.Columns("TypeMission")
            Me.columnClassement = MyBase.Columns("Classement")
            Me.columnDossier_Allplan = MyBase.Columns("Dossier_Allplan")
            Me.columnHeureTravaillee = MyBase.Columns("HeureTravaillee")
            Me.columnIdImportance = MyBase.Columns("IdImportance")
            Me.columnIdPhase = MyBase.Columns("IdPhase")
            Me.columnLoginResponsableAffaire = MyBase.Columns("LoginResponsableAffaire")
            Me.columnTerrain = MyBase.Columns("Terrain")
            Me.columnSuperficieSHON = MyBase.Columns("SuperficieSHON")
            Me.columnTempsGlobal = MyBase.Columns("TempsGlobal")
            Me.columnNomDossierAffaireOrigine = MyBase.Columns("NomDossierAffaireOrigine")
            Me.columnDateDebut = MyBase.Columns("DateDebut")
            Me.columnAffaireMultiDoc = MyBase.Columns("AffaireMultiDoc")
            Me.columnNumero_Pc = MyBase.Columns("Numero_Pc")
            Me.columnCouleur_Affaire = MyBase.Columns("Couleur_Affaire")
            Me.columnDemarcheQualite = MyBase.Columns("DemarcheQualite")
            Me.columnSITUATION_Apparence_Grid = MyBase.Columns("SITUATION_Apparence_Grid")
            Me.columnSITUATION_Date_Demarrage = MyBase.Columns("SITUATION_Date_Demarrage")
            Me.columnSITUATION_Date_Reception_Prevue = MyBase.Columns("SITUATION_Date_Reception_Prevue")
            Me.columnSITUATION_Date_Reception_Effective = MyBase.Columns("SITUATION_Date_Reception_Effective")
            Me.columnImage_Affaire = MyBase.Columns("Image_Affaire")
        End Sub
        Private Sub InitClass()
            Me.columnIdAffaire = New Global.System.Data.DataColumn("IdAffaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaire)
            Me.columnCodeAffaire = New Global.System.Data.DataColumn("CodeAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodeAffaire)
            Me.columnNomAffaire = New Global.System.Data.DataColumn("NomAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomAffaire)
            Me.columnDossierClassement = New Global.System.Data.DataColumn("DossierClassement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDossierClassement)
            Me.columnNomDossierAffaire = New Global.System.Data.DataColumn("NomDossierAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomDossierAffaire)
            Me.columnDateCreation = New Global.System.Data.DataColumn("DateCreation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateCreation)
            Me.columnDateModif = New Global.System.Data.DataColumn("DateModif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateModif)
            Me.columnDateFin = New Global.System.Data.DataColumn("DateFin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateFin)
            Me.columnLoginAjout = New Global.System.Data.DataColumn("LoginAjout", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginAjout)
            Me.columnEtatAffaire = New Global.System.Data.DataColumn("EtatAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEtatAffaire)
            Me.columnCategorieAffaire = New Global.System.Data.DataColumn("CategorieAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCategorieAffaire)
            Me.columnAffairePublic = New Global.System.Data.DataColumn("AffairePublic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAffairePublic)
            Me.columnProspect = New Global.System.Data.DataColumn("Prospect", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProspect)
            Me.columnArchive = New Global.System.Data.DataColumn("Archive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArchive)
            Me.columnComparaisonAvecBudget = New Global.System.Data.DataColumn("ComparaisonAvecBudget", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnComparaisonAvecBudget)
            Me.columnDescriptif = New Global.System.Data.DataColumn("Descriptif", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescriptif)
            Me.columnRue = New Global.System.Data.DataColumn("Rue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRue)
            Me.columnCodePostal = New Global.System.Data.DataColumn("CodePostal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodePostal)
            Me.columnVille = New Global.System.Data.DataColumn("Ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVille)
            Me.columnDepartement = New Global.System.Data.DataColumn("Departement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepartement)
            Me.columnPays = New Global.System.Data.DataColumn("Pays", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPays)
            Me.columnTelephoneChantier = New Global.System.Data.DataColumn("TelephoneChantier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTelephoneChantier)
            Me.columnAgence = New Global.System.Data.DataColumn("Agence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAgence)
            Me.columnTypeTravaux = New Global.System.Data.DataColumn("TypeTravaux", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeTravaux)
            Me.columnBudget = New Global.System.Data.DataColumn("Budget", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBudget)
            Me.columnTypeMission = New Global.System.Data.DataColumn("TypeMission", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeMission)
            Me.columnClassement = New Global.System.Data.DataColumn("Classement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassement)
            Me.columnDossier_Allplan = New Global.System.Data.DataColumn("Dossier_Allplan", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDossier_Allplan)
            Me.columnHeureTravaillee = New Global.System.Data.DataColumn("HeureTravaillee", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeureTravaillee)
            Me.columnIdImportance = New Global.System.Data.DataColumn("IdImportance", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdImportance)
            Me.columnIdPhase = New Global.System.Data.DataColumn("IdPhase", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdPhase)
            Me.columnLoginResponsableAffaire = New Global.System.Data.DataColumn("LoginResponsableAffaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginResponsableAffaire)
            Me.columnTerrain = New Global.System.Data.DataColumn("Terrain", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTerrain)
            Me.columnSuperficieSHON = New Global.System.Data.DataColumn("SuperficieSHON", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSuperficieSHON)
            Me.columnTempsGlobal = New Global.System.Data.DataColumn("TempsGlobal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempsGlobal)
            Me.columnNomDossierAffaireOrigine = New Global.System.Data.DataColumn("NomDossierAffaireOrigine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomDossierAffaireOrigine)
            Me.columnDateDebut = New Global.System.Data.DataColumn("DateDebut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateDebut)
            Me.columnAffaireMultiDoc = New Global.System.Data.DataColumn("AffaireMultiDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAffaireMultiDoc)
            Me.columnNumero_Pc = New Global.System.Data.DataColumn("Numero_Pc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero_Pc)
            Me.columnCouleur_Affaire = New Global.System.Data.DataColumn("Couleur_Affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCouleur_Affaire)
            Me.columnDemarcheQualite = New Global.System.Data.DataColumn("DemarcheQualite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDemarcheQualite)
            Me.columnSITUATION_Apparence_Grid = New Global.System.Data.DataColumn("SITUATION_Apparence_Grid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITUATION_Apparence_Grid)
            Me.columnSITUATION_Date_Demarrage = New Global.System.Data.DataColumn("SITUATION_Date_Demarrage", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITUATION_Date_Demarrage)
            Me.columnSITUATION_Date_Reception_Prevue = New Global.System.Data.DataColumn("SITUATION_Date_Reception_Prevue", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITUATION_Date_Reception_Prevue)
            Me.columnSITUATION_Date_Reception_Effective = New Global.System.Data.DataColumn("SITUATION_Date_Reception_Effective", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITUATION_Date_Reception_Effective)
            Me.columnImage_Affaire = New Global.System.Data.DataColumn("Image_Affaire", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImage_Affaire)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdAffaire}, true))
            Me.columnIdAffaire.AutoIncrement = true
            Me.columnIdAffaire.AutoIncrementSeed = -1
            Me.columnIdAffaire.AutoIncrementStep = -1
            Me.columnIdAffaire.ReadOnly = true
            Me.columnIdAffaire.AllowDBNull = false
            Me.columnIdAffaire.Unique = true
            Me.columnCodeAffaire.AllowDBNull = false
            Me.columnNomAffaire.AllowDBNull = false
        End Sub
        Public Function NewAFFAIRERow() As AFFAIRERow
            Return CType(Me.NewRow,AFFAIRERow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AFFAIRERow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AFFAIRERow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AFFAIRERowChanged(Me, New AFFAIRERowChangeEvent(CType(e.Row,AFFAIRERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AFFAIRERowChanging(Me, New AFFAIRERowChangeEvent(CType(e.Row,AFFAIRERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AFFAIRERowDeleted(Me, New AFFAIRERowChangeEvent(CType(e.Row,AFFAIRERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AFFAIRERowDeleting(Me, New AFFAIRERowChangeEvent(CType(e.Row,AFFAIRERow), e.Action))
        End Sub
        Public Sub RemoveAFFAIRERow(ByVal row As AFFAIRERow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class AFFAIRERow
        Inherits Global.System.Data.DataRow
        Private tableAFFAIRE As AFFAIREDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAFFAIRE = CType(Me.Table,AFFAIREDataTable)
        End Sub
        Public Property IdAffaire() As Integer
            Get
                Return CType(Me(Me.tableAFFAIRE.IdAffaireColumn),Integer)
            End Get
            Set
                Me(Me.tableAFFAIRE.IdAffaireColumn) = value
            End Set
        End Property
        Public Property CodeAffaire() As String
            Get
                Return CType(Me(Me.tableAFFAIRE.CodeAffaireColumn),String)
            End Get
            Set
                Me(Me.tableAFFAIRE.CodeAffaireColumn) = value
            End Set
        End Property
        Public Property NomAffaire() As String
            Get
                Return CType(Me(Me.tableAFFAIRE.NomAffaireColumn),String)
            End Get
            Set
                Me(Me.tableAFFAIRE.NomAffaireColumn) = value
            End Set
        End Property
        Public Property DossierClassement() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DossierClassementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DossierClassement'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DossierClassementColumn) = value
            End Set
        End Property
        Public Function IsDossierClassementNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DossierClassementColumn)
        End Function
        Public Sub SetDossierClassementNull()
            Me(Me.tableAFFAIRE.DossierClassementColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property NomDossierAffaire() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.NomDossierAffaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''NomDossierAffaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.NomDossierAffaireColumn) = value
            End Set
        End Property
        Public Function IsNomDossierAffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.NomDossierAffaireColumn)
        End Function
        Public Sub SetNomDossierAffaireNull()
            Me(Me.tableAFFAIRE.NomDossierAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateCreation() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DateCreationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateCreation'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DateCreationColumn) = value
            End Set
        End Property
        Public Function IsDateCreationNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DateCreationColumn)
        End Function
        Public Sub SetDateCreationNull()
            Me(Me.tableAFFAIRE.DateCreationColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateModif() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DateModifColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateModif'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DateModifColumn) = value
            End Set
        End Property
        Public Function IsDateModifNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DateModifColumn)
        End Function
        Public Sub SetDateModifNull()
            Me(Me.tableAFFAIRE.DateModifColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateFin() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DateFinColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateFin'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DateFinColumn) = value
            End Set
        End Property
        Public Function IsDateFinNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DateFinColumn)
        End Function
        Public Sub SetDateFinNull()
            Me(Me.tableAFFAIRE.DateFinColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property LoginAjout() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.LoginAjoutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LoginAjout'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.LoginAjoutColumn) = value
            End Set
        End Property
        Public Function IsLoginAjoutNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.LoginAjoutColumn)
        End Function
        Public Sub SetLoginAjoutNull()
            Me(Me.tableAFFAIRE.LoginAjoutColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property EtatAffaire() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.EtatAffaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''EtatAffaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.EtatAffaireColumn) = value
            End Set
        End Property
        Public Function IsEtatAffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.EtatAffaireColumn)
        End Function
        Public Sub SetEtatAffaireNull()
            Me(Me.tableAFFAIRE.EtatAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property CategorieAffaire() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.CategorieAffaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''CategorieAffaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.CategorieAffaireColumn) = value
            End Set
        End Property
        Public Function IsCategorieAffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.CategorieAffaireColumn)
        End Function
        Public Sub SetCategorieAffaireNull()
            Me(Me.tableAFFAIRE.CategorieAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property AffairePublic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.AffairePublicColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''AffairePublic'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.AffairePublicColumn) = value
            End Set
        End Property
        Public Function IsAffairePublicNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.AffairePublicColumn)
        End Function
        Public Sub SetAffairePublicNull()
            Me(Me.tableAFFAIRE.AffairePublicColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Prospect() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.ProspectColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Prospect'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.ProspectColumn) = value
            End Set
        End Property
        Public Function IsProspectNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.ProspectColumn)
        End Function
        Public Sub SetProspectNull()
            Me(Me.tableAFFAIRE.ProspectColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Archive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.ArchiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Archive'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.ArchiveColumn) = value
            End Set
        End Property
        Public Function IsArchiveNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.ArchiveColumn)
        End Function
        Public Sub SetArchiveNull()
            Me(Me.tableAFFAIRE.ArchiveColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property ComparaisonAvecBudget() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.ComparaisonAvecBudgetColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ComparaisonAvecBudget'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.ComparaisonAvecBudgetColumn) = value
            End Set
        End Property
        Public Function IsComparaisonAvecBudgetNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.ComparaisonAvecBudgetColumn)
        End Function
        Public Sub SetComparaisonAvecBudgetNull()
            Me(Me.tableAFFAIRE.ComparaisonAvecBudgetColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Descriptif() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DescriptifColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Descriptif'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DescriptifColumn) = value
            End Set
        End Property
        Public Function IsDescriptifNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DescriptifColumn)
        End Function
        Public Sub SetDescriptifNull()
            Me(Me.tableAFFAIRE.DescriptifColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Rue() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.RueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Rue'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.RueColumn) = value
            End Set
        End Property
        Public Function IsRueNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.RueColumn)
        End Function
        Public Sub SetRueNull()
            Me(Me.tableAFFAIRE.RueColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property CodePostal() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.CodePostalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''CodePostal'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.CodePostalColumn) = value
            End Set
        End Property
        Public Function IsCodePostalNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.CodePostalColumn)
        End Function
        Public Sub SetCodePostalNull()
            Me(Me.tableAFFAIRE.CodePostalColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Ville() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.VilleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Ville'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.VilleColumn) = value
            End Set
        End Property
        Public Function IsVilleNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.VilleColumn)
        End Function
        Public Sub SetVilleNull()
            Me(Me.tableAFFAIRE.VilleColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Departement() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DepartementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Departement'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DepartementColumn) = value
            End Set
        End Property
        Public Function IsDepartementNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DepartementColumn)
        End Function
        Public Sub SetDepartementNull()
            Me(Me.tableAFFAIRE.DepartementColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Pays() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.PaysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Pays'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.PaysColumn) = value
            End Set
        End Property
        Public Function IsPaysNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.PaysColumn)
        End Function
        Public Sub SetPaysNull()
            Me(Me.tableAFFAIRE.PaysColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TelephoneChantier() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.TelephoneChantierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TelephoneChantier'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.TelephoneChantierColumn) = value
            End Set
        End Property
        Public Function IsTelephoneChantierNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.TelephoneChantierColumn)
        End Function
        Public Sub SetTelephoneChantierNull()
            Me(Me.tableAFFAIRE.TelephoneChantierColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Agence() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.AgenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Agence'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.AgenceColumn) = value
            End Set
        End Property
        Public Function IsAgenceNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.AgenceColumn)
        End Function
        Public Sub SetAgenceNull()
            Me(Me.tableAFFAIRE.AgenceColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TypeTravaux() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.TypeTravauxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeTravaux'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.TypeTravauxColumn) = value
            End Set
        End Property
        Public Function IsTypeTravauxNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.TypeTravauxColumn)
        End Function
        Public Sub SetTypeTravauxNull()
            Me(Me.tableAFFAIRE.TypeTravauxColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Budget() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.BudgetColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Budget'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.BudgetColumn) = value
            End Set
        End Property
        Public Function IsBudgetNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.BudgetColumn)
        End Function
        Public Sub SetBudgetNull()
            Me(Me.tableAFFAIRE.BudgetColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TypeMission() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.TypeMissionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeMission'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.TypeMissionColumn) = value
            End Set
        End Property
        Public Function IsTypeMissionNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.TypeMissionColumn)
        End Function
        Public Sub SetTypeMissionNull()
            Me(Me.tableAFFAIRE.TypeMissionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Classement() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.ClassementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Classement'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.ClassementColumn) = value
            End Set
        End Property
        Public Function IsClassementNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.ClassementColumn)
        End Function
        Public Sub SetClassementNull()
            Me(Me.tableAFFAIRE.ClassementColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Dossier_Allplan() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.Dossier_AllplanColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Dossier_Allplan'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.Dossier_AllplanColumn) = value
            End Set
        End Property
        Public Function IsDossier_AllplanNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.Dossier_AllplanColumn)
        End Function
        Public Sub SetDossier_AllplanNull()
            Me(Me.tableAFFAIRE.Dossier_AllplanColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property HeureTravaillee() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.HeureTravailleeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''HeureTravaillee'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.HeureTravailleeColumn) = value
            End Set
        End Property
        Public Function IsHeureTravailleeNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.HeureTravailleeColumn)
        End Function
        Public Sub SetHeureTravailleeNull()
            Me(Me.tableAFFAIRE.HeureTravailleeColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdImportance() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.IdImportanceColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdImportance'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.IdImportanceColumn) = value
            End Set
        End Property
        Public Function IsIdImportanceNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.IdImportanceColumn)
        End Function
        Public Sub SetIdImportanceNull()
            Me(Me.tableAFFAIRE.IdImportanceColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdPhase() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.IdPhaseColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdPhase'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.IdPhaseColumn) = value
            End Set
        End Property
        Public Function IsIdPhaseNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.IdPhaseColumn)
        End Function
        Public Sub SetIdPhaseNull()
            Me(Me.tableAFFAIRE.IdPhaseColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property LoginResponsableAffaire() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.LoginResponsableAffaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LoginResponsableAffaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.LoginResponsableAffaireColumn) = value
            End Set
        End Property
        Public Function IsLoginResponsableAffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.LoginResponsableAffaireColumn)
        End Function
        Public Sub SetLoginResponsableAffaireNull()
            Me(Me.tableAFFAIRE.LoginResponsableAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Terrain() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.TerrainColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Terrain'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.TerrainColumn) = value
            End Set
        End Property
        Public Function IsTerrainNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.TerrainColumn)
        End Function
        Public Sub SetTerrainNull()
            Me(Me.tableAFFAIRE.TerrainColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SuperficieSHON() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.SuperficieSHONColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SuperficieSHON'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.SuperficieSHONColumn) = value
            End Set
        End Property
        Public Function IsSuperficieSHONNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.SuperficieSHONColumn)
        End Function
        Public Sub SetSuperficieSHONNull()
            Me(Me.tableAFFAIRE.SuperficieSHONColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TempsGlobal() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.TempsGlobalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TempsGlobal'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.TempsGlobalColumn) = value
            End Set
        End Property
        Public Function IsTempsGlobalNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.TempsGlobalColumn)
        End Function
        Public Sub SetTempsGlobalNull()
            Me(Me.tableAFFAIRE.TempsGlobalColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property NomDossierAffaireOrigine() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.NomDossierAffaireOrigineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''NomDossierAffaireOrigine'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.NomDossierAffaireOrigineColumn) = value
            End Set
        End Property
        Public Function IsNomDossierAffaireOrigineNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.NomDossierAffaireOrigineColumn)
        End Function
        Public Sub SetNomDossierAffaireOrigineNull()
            Me(Me.tableAFFAIRE.NomDossierAffaireOrigineColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateDebut() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DateDebutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateDebut'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DateDebutColumn) = value
            End Set
        End Property
        Public Function IsDateDebutNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DateDebutColumn)
        End Function
        Public Sub SetDateDebutNull()
            Me(Me.tableAFFAIRE.DateDebutColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property AffaireMultiDoc() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.AffaireMultiDocColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''AffaireMultiDoc'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.AffaireMultiDocColumn) = value
            End Set
        End Property
        Public Function IsAffaireMultiDocNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.AffaireMultiDocColumn)
        End Function
        Public Sub SetAffaireMultiDocNull()
            Me(Me.tableAFFAIRE.AffaireMultiDocColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Numero_Pc() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.Numero_PcColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Numero_Pc'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.Numero_PcColumn) = value
            End Set
        End Property
        Public Function IsNumero_PcNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.Numero_PcColumn)
        End Function
        Public Sub SetNumero_PcNull()
            Me(Me.tableAFFAIRE.Numero_PcColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Couleur_Affaire() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.Couleur_AffaireColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Couleur_Affaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.Couleur_AffaireColumn) = value
            End Set
        End Property
        Public Function IsCouleur_AffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.Couleur_AffaireColumn)
        End Function
        Public Sub SetCouleur_AffaireNull()
            Me(Me.tableAFFAIRE.Couleur_AffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DemarcheQualite() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.DemarcheQualiteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DemarcheQualite'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.DemarcheQualiteColumn) = value
            End Set
        End Property
        Public Function IsDemarcheQualiteNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.DemarcheQualiteColumn)
        End Function
        Public Sub SetDemarcheQualiteNull()
            Me(Me.tableAFFAIRE.DemarcheQualiteColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SITUATION_Apparence_Grid() As String
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.SITUATION_Apparence_GridColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SITUATION_Apparence_Grid'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.SITUATION_Apparence_GridColumn) = value
            End Set
        End Property
        Public Function IsSITUATION_Apparence_GridNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.SITUATION_Apparence_GridColumn)
        End Function
        Public Sub SetSITUATION_Apparence_GridNull()
            Me(Me.tableAFFAIRE.SITUATION_Apparence_GridColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SITUATION_Date_Demarrage() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.SITUATION_Date_DemarrageColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SITUATION_Date_Demarrage'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.SITUATION_Date_DemarrageColumn) = value
            End Set
        End Property
        Public Function IsSITUATION_Date_DemarrageNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.SITUATION_Date_DemarrageColumn)
        End Function
        Public Sub SetSITUATION_Date_DemarrageNull()
            Me(Me.tableAFFAIRE.SITUATION_Date_DemarrageColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SITUATION_Date_Reception_Prevue() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.SITUATION_Date_Reception_PrevueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SITUATION_Date_Reception_Prevue'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.SITUATION_Date_Reception_PrevueColumn) = value
            End Set
        End Property
        Public Function IsSITUATION_Date_Reception_PrevueNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.SITUATION_Date_Reception_PrevueColumn)
        End Function
        Public Sub SetSITUATION_Date_Reception_PrevueNull()
            Me(Me.tableAFFAIRE.SITUATION_Date_Reception_PrevueColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property SITUATION_Date_Reception_Effective() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.SITUATION_Date_Reception_EffectiveColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''SITUATION_Date_Reception_Effective'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.SITUATION_Date_Reception_EffectiveColumn) = value
            End Set
        End Property
        Public Function IsSITUATION_Date_Reception_EffectiveNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.SITUATION_Date_Reception_EffectiveColumn)
        End Function
        Public Sub SetSITUATION_Date_Reception_EffectiveNull()
            Me(Me.tableAFFAIRE.SITUATION_Date_Reception_EffectiveColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Image_Affaire() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE.Image_AffaireColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Image_Affaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE.Image_AffaireColumn) = value
            End Set
        End Property
        Public Function IsImage_AffaireNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE.Image_AffaireColumn)
        End Function
        Public Sub SetImage_AffaireNull()
            Me(Me.tableAFFAIRE.Image_AffaireColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class AFFAIRERowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As AFFAIRERow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As AFFAIRERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As AFFAIRERow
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
    Public Delegate Sub AFFAIRERowChangeEventHandler(ByVal sender As Object, ByVal e As AFFAIRERowChangeEvent)
    Partial Public Class AFFAIRE_RECENTEDataTable
        Inherits Global.System.Data.TypedTableBase(Of AFFAIRE_RECENTERow)
        Private columnId As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        Private columnIdAffaire As Global.System.Data.DataColumn
        Private columnDateAcces As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New()
            Me.TableName = "AFFAIRE_RECENTE"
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
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As AFFAIRE_RECENTERow
            Get
                Return CType(Me.Rows(index),AFFAIRE_RECENTERow)
            End Get
        End Property
        Public Event AFFAIRE_RECENTERowChanging As AFFAIRE_RECENTERowChangeEventHandler
        Public Event AFFAIRE_RECENTERowChanged As AFFAIRE_RECENTERowChangeEventHandler
        Public Event AFFAIRE_RECENTERowDeleting As AFFAIRE_RECENTERowChangeEventHandler
        Public Event AFFAIRE_RECENTERowDeleted As AFFAIRE_RECENTERowChangeEventHandler
        Public Overloads Sub AddAFFAIRE_RECENTERow(ByVal row As AFFAIRE_RECENTERow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindById(ByVal Id As Integer) As AFFAIRE_RECENTERow
            Return CType(Me.Rows.Find(New Object() {Id}),AFFAIRE_RECENTERow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AFFAIRE_RECENTEDataTable = CType(MyBase.Clone,AFFAIRE_RECENTEDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AFFAIRE_RECENTEDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnIdAffaire = MyBase.Columns("IdAffaire")
            Me.columnDateAcces = MyBase.Columns("DateAcces")
        End Sub
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnIdAffaire = New Global.System.Data.DataColumn("IdAffaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaire)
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
            Me.columnIdAffaire.AllowDBNull = false
        End Sub
        Public Function NewAFFAIRE_RECENTERow() As AFFAIRE_RECENTERow
            Return CType(Me.NewRow,AFFAIRE_RECENTERow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AFFAIRE_RECENTERow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AFFAIRE_RECENTERow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AFFAIRE_RECENTERowChanged(Me, New AFFAIRE_RECENTERowChangeEvent(CType(e.Row,AFFAIRE_RECENTERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AFFAIRE_RECENTERowChanging(Me, New AFFAIRE_RECENTERowChangeEvent(CType(e.Row,AFFAIRE_RECENTERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AFFAIRE_RECENTERowDeleted(Me, New AFFAIRE_RECENTERowChangeEvent(CType(e.Row,AFFAIRE_RECENTERow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AFFAIRE_RECENTERowDeleting(Me, New AFFAIRE_RECENTERowChangeEvent(CType(e.Row,AFFAIRE_RECENTERow), e.Action))
        End Sub
        Public Sub RemoveAFFAIRE_RECENTERow(ByVal row As AFFAIRE_RECENTERow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class AFFAIRE_RECENTERow
        Inherits Global.System.Data.DataRow
        Private tableAFFAIRE_RECENTE As AFFAIRE_RECENTEDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAFFAIRE_RECENTE = CType(Me.Table,AFFAIRE_RECENTEDataTable)
        End Sub
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableAFFAIRE_RECENTE.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableAFFAIRE_RECENTE.IdColumn) = value
            End Set
        End Property
        Public Property Login() As String
            Get
                Return CType(Me(Me.tableAFFAIRE_RECENTE.LoginColumn),String)
            End Get
            Set
                Me(Me.tableAFFAIRE_RECENTE.LoginColumn) = value
            End Set
        End Property
        Public Property IdAffaire() As Integer
            Get
                Return CType(Me(Me.tableAFFAIRE_RECENTE.IdAffaireColumn),Integer)
            End Get
            Set
                Me(Me.tableAFFAIRE_RECENTE.IdAffaireColumn) = value
            End Set
        End Property
        Public Property DateAcces() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAFFAIRE_RECENTE.DateAccesColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateAcces'' dans la table ''AFFAIRE_RECENTE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAFFAIRE_RECENTE.DateAccesColumn) = value
            End Set
        End Property
        Public Function IsDateAccesNull() As Boolean
            Return Me.IsNull(Me.tableAFFAIRE_RECENTE.DateAccesColumn)
        End Function
        Public Sub SetDateAccesNull()
            Me(Me.tableAFFAIRE_RECENTE.DateAccesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class AFFAIRE_RECENTERowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As AFFAIRE_RECENTERow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As AFFAIRE_RECENTERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As AFFAIRE_RECENTERow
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
    Public Delegate Sub AFFAIRE_RECENTERowChangeEventHandler(ByVal sender As Object, ByVal e As AFFAIRE_RECENTERowChangeEvent)
End Class
