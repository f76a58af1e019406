' The rest of the typed DataSet dst_Affaire (the code the DataSet designer generates from its schema), as far as the
' files use it: the tables, rows and change events that the other pieces of dst_Affaire do not hold.
Option Strict Off
Option Explicit On

Partial Public Class dst_Affaire
    Inherits Global.System.Data.DataSet
    Partial Public Class AFFAIREDataTable
        Inherits Global.System.Data.TypedTableBase(Of AFFAIRERow)
        ''' <summary>
        ''' One field per AFFAIRE column, 46 in all. InitClass sets them when the table is built,
        ''' and InitVars resets them by name in a clone.
        ''' </summary>
        Private columnIdAffaire As Global.System.Data.DataColumn
        Private columnCodeAffaire As Global.System.Data.DataColumn
        Private columnNomAffaire As Global.System.Data.DataColumn
        Private columnDossierClassement As Global.System.Data.DataColumn
        Private columnNomDossierAffaire As Global.System.Data.DataColumn
        ''' <summary>
        ''' DateCreation, DateModif and DateFin are typed Date in InitClass and allow DBNull.
        ''' </summary>
        Private columnDateCreation As Global.System.Data.DataColumn
        Private columnDateModif As Global.System.Data.DataColumn
        Private columnDateFin As Global.System.Data.DataColumn
        Private columnLoginAjout As Global.System.Data.DataColumn
        Private columnEtatAffaire As Global.System.Data.DataColumn
        Private columnCategorieAffaire As Global.System.Data.DataColumn
        ''' <summary>
        ''' AffairePublic, Prospect and Archive are Boolean columns that allow DBNull, so a row may
        ''' hold neither True nor False.
        ''' </summary>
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
        ''' <summary>
        ''' Budget is Decimal, as are HeureTravaillee and SuperficieSHON below.
        ''' </summary>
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
        ''' <summary>
        ''' Holds the Byte() column, the only binary column of the table.
        ''' </summary>
        Private columnImage_Affaire As Global.System.Data.DataColumn
        ''' <summary>
        ''' BeginInit and EndInit bracket InitClass, so the constraint and the column settings are
        ''' applied together when EndInit runs.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' TableName "AFFAIRE" is the table that the StrongTypingException message of
            ' AFFAIRERow names.
            Me.TableName = "AFFAIRE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' The row properties IdAffaire, CodeAffaire, NomAffaire and NomDossierAffaire each read
        ''' their column through one of these four accessors.
        ''' </summary>
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
            End Get
        End Property
        ''' <summary>
        ''' Backs AFFAIRERow.CodeAffaire, a column declared non-null in InitClass.
        ''' </summary>
        Public ReadOnly Property CodeAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodeAffaire
            End Get
        End Property
        ''' <summary>
        ''' Backs AFFAIRERow.NomAffaire, also declared non-null.
        ''' </summary>
        Public ReadOnly Property NomAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomAffaire
            End Get
        End Property
        ''' <summary>
        ''' Backs AFFAIRERow.NomDossierAffaire, which allows DBNull and is therefore the only one
        ''' read inside a Try.
        ''' </summary>
        Public ReadOnly Property NomDossierAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomDossierAffaire
            End Get
        End Property
        ''' <summary>
        ''' Hidden from designer property grids; it returns the same number as Rows.Count.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the stored row to AFFAIRERow. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AFFAIRERow
            Get
                Return CType(Me.Rows(index),AFFAIRERow)
            End Get
        End Property
        Public Function FindByIdAffaire(ByVal IdAffaire As Integer) As AFFAIRERow
            ' Rows.Find searches on the primary key that the constraint in InitClass sets, and
            ' returns Nothing when no row holds the id. Example: after one unsaved NewRow is
            ' added, FindByIdAffaire(-1) returns it, because the seed is -1.
            Return CType(Me.Rows.Find(New Object() {IdAffaire}),AFFAIRERow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The clone's columns are new objects, so InitVars must re-point every field.
            ' Otherwise the clone's accessors would hand out another table's columns.
            Dim cln As AFFAIREDataTable = CType(MyBase.Clone,AFFAIREDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' DataTable.Clone and the serialization code call this, so copies stay AFFAIREDataTable
        ''' and keep their typed rows.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AFFAIREDataTable()
        End Function
        Friend Sub InitVars()
            ' Each lookup is by column name, and a name missing from the clone leaves its field
            ' Nothing.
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
            ' Image_Affaire is the last lookup; the list follows the order in which InitClass adds
            ' the columns.
            Me.columnImage_Affaire = MyBase.Columns("Image_Affaire")
        End Sub
        Private Sub InitClass()
            ' IdAffaire comes first and is typed Integer; it becomes the key through the
            ' constraint at the end of InitClass.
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
            ' The date columns of the table (DateCreation, DateModif, DateFin, DateDebut and the
            ' three SITUATION ones) are all typed Date here, with no default value.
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
            ' AffairePublic, Prospect, Archive and ComparaisonAvecBudget are Boolean and are left
            ' nullable, since only IdAffaire, CodeAffaire and NomAffaire get AllowDBNull = false.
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
            ' Budget, HeureTravaillee and SuperficieSHON are the Decimal columns of the table.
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
            ' TempsGlobal is Integer, unlike the Decimal HeureTravaillee.
            Me.columnTempsGlobal = New Global.System.Data.DataColumn("TempsGlobal", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTempsGlobal)
            Me.columnNomDossierAffaireOrigine = New Global.System.Data.DataColumn("NomDossierAffaireOrigine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomDossierAffaireOrigine)
            Me.columnDateDebut = New Global.System.Data.DataColumn("DateDebut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateDebut)
            ' AffaireMultiDoc is a String column, not a Boolean.
            Me.columnAffaireMultiDoc = New Global.System.Data.DataColumn("AffaireMultiDoc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAffaireMultiDoc)
            Me.columnNumero_Pc = New Global.System.Data.DataColumn("Numero_Pc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNumero_Pc)
            ' Couleur_Affaire holds an Integer.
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
            ' Image_Affaire holds the raw bytes as a Byte array.
            Me.columnImage_Affaire = New Global.System.Data.DataColumn("Image_Affaire", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImage_Affaire)
            ' The True argument makes IdAffaire the PrimaryKey, which FindByIdAffaire relies on
            ' and which AdaptateurTable.Update picks as its key column.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdAffaire}, true))
            Me.columnIdAffaire.AutoIncrement = true
            ' Seed and step of -1 number unsaved rows -1, -2, -3…, below any positive id from the
            ' database. The INSERT's returned record then overwrites them.
            Me.columnIdAffaire.AutoIncrementSeed = -1
            Me.columnIdAffaire.AutoIncrementStep = -1
            ' Once a row is in the table, assigning IdAffaire throws ReadOnlyException. Fill and
            ' the record an INSERT returns can still set it.
            Me.columnIdAffaire.ReadOnly = true
            Me.columnIdAffaire.AllowDBNull = false
            Me.columnIdAffaire.Unique = true
            ' Adding a row whose CodeAffaire or NomAffaire is still DBNull throws
            ' NoNullAllowedException, so both must be set before Rows.Add.
            Me.columnCodeAffaire.AllowDBNull = false
            Me.columnNomAffaire.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' NewRow and Fill create rows through this, so every row of the table is an AFFAIRERow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AFFAIRERow(builder)
        End Function
        ''' <summary>
        ''' Lets TypedTableBase return AFFAIRERow from enumeration and from NewRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AFFAIRERow)
        End Function
    End Class
    Partial Public Class AFFAIRERow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Cached typed table, so the properties reach their columns without casting Me.Table on
        ''' every call.
        ''' </summary>
        Private tableAFFAIRE As AFFAIREDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is the table whose builder made the row, so the cast holds for rows created
            ' by NewRowFromBuilder.
            Me.tableAFFAIRE = CType(Me.Table,AFFAIREDataTable)
        End Sub
        Public Property IdAffaire() As Integer
            Get
                ' No Try here: the column disallows DBNull and auto-numbers new rows, so it always
                ' holds an Integer.
                Return CType(Me(Me.tableAFFAIRE.IdAffaireColumn),Integer)
            End Get
            Set
                ' Throws ReadOnlyException once the row is in a table, because InitClass makes the
                ' column ReadOnly.
                Me(Me.tableAFFAIRE.IdAffaireColumn) = value
            End Set
        End Property
        Public Property CodeAffaire() As String
            Get
                ' No Try: the column disallows DBNull once the row is in the table. A detached row
                ' fresh from NewRow still holds DBNull, and the cast would throw
                ' InvalidCastException.
                Return CType(Me(Me.tableAFFAIRE.CodeAffaireColumn),String)
            End Get
            Set
                Me(Me.tableAFFAIRE.CodeAffaireColumn) = value
            End Set
        End Property
        Public Property NomAffaire() As String
            Get
                ' Same case as CodeAffaire: non-null in the table, but DBNull on a detached new
                ' row.
                Return CType(Me(Me.tableAFFAIRE.NomAffaireColumn),String)
            End Get
            Set
                Me(Me.tableAFFAIRE.NomAffaireColumn) = value
            End Set
        End Property
        Public Property NomDossierAffaire() As String
            Get
                Try 
                    ' The Try is here because this column allows DBNull.
                    Return CType(Me(Me.tableAFFAIRE.NomDossierAffaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The DBNull case surfaces as StrongTypingException naming the column and the
                    ' table, with the InvalidCastException kept inside.
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''NomDossierAffaire'' dans la table ''AFFAIRE'' est DBNull.", e)
                End Try
            End Get
            Set
                ' A Nothing string stored here lands in the row as DBNull.
                Me(Me.tableAFFAIRE.NomDossierAffaireColumn) = value
            End Set
        End Property
    End Class
    Partial Public Class AFFAIRE_RECENTEDataTable
        Inherits Global.System.Data.TypedTableBase(Of AFFAIRE_RECENTERow)
        ''' <summary>
        ''' Id is the key, Login and IdAffaire are required, and DateAcces may be empty.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        Private columnIdAffaire As Global.System.Data.DataColumn
        Private columnDateAcces As Global.System.Data.DataColumn
        ''' <summary>
        ''' AFFAIRE_RECENTETableAdapter.FillByLogin fills this table, newest DateAcces first.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The name matches the table that the adapter's SQL reads and writes.
            Me.TableName = "AFFAIRE_RECENTE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' The only column accessor of this table; AFFAIRE_RECENTERow.IdAffaire uses it.
        ''' </summary>
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
            End Get
        End Property
        ''' <summary>
        ''' Hidden from designer property grids; it returns the same number as Rows.Count.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the stored row to AFFAIRE_RECENTERow; an out-of-range index throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As AFFAIRE_RECENTERow
            Get
                Return CType(Me.Rows(index),AFFAIRE_RECENTERow)
            End Get
        End Property
        Public Function FindById(ByVal Id As Integer) As AFFAIRE_RECENTERow
            ' Searches on the Id key and returns Nothing when no row has it. Unsaved rows carry
            ' -1, -2 and so on until AdaptateurTable.Update reads back their real Id.
            Return CType(Me.Rows.Find(New Object() {Id}),AFFAIRE_RECENTERow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' As for AFFAIRE, InitVars re-points the four fields at the clone's own columns.
            Dim cln As AFFAIRE_RECENTEDataTable = CType(MyBase.Clone,AFFAIRE_RECENTEDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' Clone and serialization go through this, so copies stay AFFAIRE_RECENTEDataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AFFAIRE_RECENTEDataTable()
        End Function
        ''' <summary>
        ''' Lookups are by name; a missing column leaves its field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnIdAffaire = MyBase.Columns("IdAffaire")
            Me.columnDateAcces = MyBase.Columns("DateAcces")
        End Sub
        ''' <summary>
        ''' Column order is Id, Login, IdAffaire, DateAcces, the order the INSERT built by
        ''' AdaptateurTable.Update lists them in, with Id left out.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnIdAffaire = New Global.System.Data.DataColumn("IdAffaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaire)
            Me.columnDateAcces = New Global.System.Data.DataColumn("DateAcces", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAcces)
            ' The True argument makes Id the PrimaryKey, so AdaptateurTable.Update matches UPDATE
            ' and DELETE on Id.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            ' Because Id is AutoIncrement, the INSERT leaves it out and reads it back through
            ' SCOPE_IDENTITY.
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            ' ReadOnly blocks code from assigning Id on a row in the table, while Fill can still
            ' set it.
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' A row cannot enter the table without a Login and an IdAffaire; DateAcces stays
            ' nullable, and the DESC sort of FillByLogin places NULL dates last.
            Me.columnLogin.AllowDBNull = false
            Me.columnIdAffaire.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Fill and NewRow build AFFAIRE_RECENTERow objects through this.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AFFAIRE_RECENTERow(builder)
        End Function
        ''' <summary>
        ''' Lets TypedTableBase return AFFAIRE_RECENTERow from enumeration and NewRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AFFAIRE_RECENTERow)
        End Function
    End Class
    Partial Public Class AFFAIRE_RECENTERow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Cached typed table used by the IdAffaire property.
        ''' </summary>
        Private tableAFFAIRE_RECENTE As AFFAIRE_RECENTEDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows of this table come from NewRowFromBuilder.
            Me.tableAFFAIRE_RECENTE = CType(Me.Table,AFFAIRE_RECENTEDataTable)
        End Sub
        Public Property IdAffaire() As Integer
            Get
                ' No Try: IdAffaire disallows DBNull in the table, though a detached NewRow still
                ' holds DBNull and the cast would throw InvalidCastException.
                Return CType(Me(Me.tableAFFAIRE_RECENTE.IdAffaireColumn),Integer)
            End Get
            Set
                ' Stores the Integer boxed; this property can never write DBNull.
                Me(Me.tableAFFAIRE_RECENTE.IdAffaireColumn) = value
            End Set
        End Property
    End Class
End Class
