' The rest of the typed DataSet dst_RendezVous (the code the DataSet designer generates from its schema): the tables,
' rows and change events that the other pieces of dst_RendezVous do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_RendezVous")>  _
Partial Public Class dst_RendezVous
    Inherits Global.System.Data.DataSet
    Private tableRENDEZVOUS As RENDEZVOUSDataTable
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property RENDEZVOUS() As RENDEZVOUSDataTable
        Get
            Return Me.tableRENDEZVOUS
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_RendezVous = CType(MyBase.Clone,dst_RendezVous)
        cln.InitVars()
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableRENDEZVOUS = CType(MyBase.Tables("RENDEZVOUS"),RENDEZVOUSDataTable)
        If (Not (Me.tableRENDEZVOUS) Is Nothing) Then
            Me.tableRENDEZVOUS.InitVars()
        End If
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dst_RendezVous"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.tableRENDEZVOUS = New RENDEZVOUSDataTable()
        MyBase.Tables.Add(Me.tableRENDEZVOUS)
    End Sub
    Partial Public Class RENDEZVOUSDataTable
        Inherits Global.System.Data.TypedTableBase(Of RENDEZVOUSRow)
        Private columnId As Global.System.Data.DataColumn
        Private columnDatedebut As Global.System.Data.DataColumn
        Private columnDatefin As Global.System.Data.DataColumn
        Private columnDescription As Global.System.Data.DataColumn
        Private columnStatus As Global.System.Data.DataColumn
        Private columnSujet As Global.System.Data.DataColumn
        Private columnType As Global.System.Data.DataColumn
        Private columnJournee As Global.System.Data.DataColumn
        Private columnLocation As Global.System.Data.DataColumn
        Private columnLabel As Global.System.Data.DataColumn
        Private columnReminder As Global.System.Data.DataColumn
        Private columnRecurrence As Global.System.Data.DataColumn
        Private columnRessource As Global.System.Data.DataColumn
        Private columnIdContact As Global.System.Data.DataColumn
        Private columnNomContactExtra As Global.System.Data.DataColumn
        Private columnIdAffaire As Global.System.Data.DataColumn
        Private columnAuteur As Global.System.Data.DataColumn
        Private columnRdv_Outlook As Global.System.Data.DataColumn
        Private columnDateModif As Global.System.Data.DataColumn
        Public Sub New()
            MyBase.New()
            Me.TableName = "RENDEZVOUS"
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
        Public ReadOnly Property DatedebutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatedebut
            End Get
        End Property
        Public ReadOnly Property DatefinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatefin
            End Get
        End Property
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        Public ReadOnly Property SujetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSujet
            End Get
        End Property
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        Public ReadOnly Property JourneeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJournee
            End Get
        End Property
        Public ReadOnly Property LocationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLocation
            End Get
        End Property
        Public ReadOnly Property LabelColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLabel
            End Get
        End Property
        Public ReadOnly Property ReminderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReminder
            End Get
        End Property
        Public ReadOnly Property RecurrenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRecurrence
            End Get
        End Property
        Public ReadOnly Property RessourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRessource
            End Get
        End Property
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        Public ReadOnly Property NomContactExtraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomContactExtra
            End Get
        End Property
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
            End Get
        End Property
        Public ReadOnly Property AuteurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuteur
            End Get
        End Property
        Public ReadOnly Property Rdv_OutlookColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRdv_Outlook
            End Get
        End Property
        Public ReadOnly Property DateModifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateModif
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As RENDEZVOUSRow
            Get
                Return CType(Me.Rows(index),RENDEZVOUSRow)
            End Get
        End Property
        Public Event RENDEZVOUSRowChanging As RENDEZVOUSRowChangeEventHandler
        Public Event RENDEZVOUSRowChanged As RENDEZVOUSRowChangeEventHandler
        Public Event RENDEZVOUSRowDeleting As RENDEZVOUSRowChangeEventHandler
        Public Event RENDEZVOUSRowDeleted As RENDEZVOUSRowChangeEventHandler
        Public Overloads Sub AddRENDEZVOUSRow(ByVal row As RENDEZVOUSRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindById(ByVal Id As Integer) As RENDEZVOUSRow
            Return CType(Me.Rows.Find(New Object() {Id}),RENDEZVOUSRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RENDEZVOUSDataTable = CType(MyBase.Clone,RENDEZVOUSDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RENDEZVOUSDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnDatedebut = MyBase.Columns("Datedebut")
            Me.columnDatefin = MyBase.Columns("Datefin")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnSujet = MyBase.Columns("Sujet")
            Me.columnType = MyBase.Columns("Type")
            Me.columnJournee = MyBase.Columns("Journee")
            Me.columnLocation = MyBase.Columns("Location")
            Me.columnLabel = MyBase.Columns("Label")
            Me.columnReminder = MyBase.Columns("Reminder")
            Me.columnRecurrence = MyBase.Columns("Recurrence")
            Me.columnRessource = MyBase.Columns("Ressource")
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnNomContactExtra = MyBase.Columns("NomContactExtra")
            Me.columnIdAffaire = MyBase.Columns("IdAffaire")
            Me.columnAuteur = MyBase.Columns("Auteur")
            Me.columnRdv_Outlook = MyBase.Columns("Rdv_Outlook")
            Me.columnDateModif = MyBase.Columns("DateModif")
        End Sub
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnDatedebut = New Global.System.Data.DataColumn("Datedebut", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatedebut)
            Me.columnDatefin = New Global.System.Data.DataColumn("Datefin", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatefin)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnSujet = New Global.System.Data.DataColumn("Sujet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSujet)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnJournee = New Global.System.Data.DataColumn("Journee", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJournee)
            Me.columnLocation = New Global.System.Data.DataColumn("Location", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLocation)
            Me.columnLabel = New Global.System.Data.DataColumn("Label", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLabel)
            Me.columnReminder = New Global.System.Data.DataColumn("Reminder", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReminder)
            Me.columnRecurrence = New Global.System.Data.DataColumn("Recurrence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRecurrence)
            Me.columnRessource = New Global.System.Data.DataColumn("Ressource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRessource)
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnNomContactExtra = New Global.System.Data.DataColumn("NomContactExtra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomContactExtra)
            Me.columnIdAffaire = New Global.System.Data.DataColumn("IdAffaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaire)
            Me.columnAuteur = New Global.System.Data.DataColumn("Auteur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuteur)
            Me.columnRdv_Outlook = New Global.System.Data.DataColumn("Rdv_Outlook", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRdv_Outlook)
            Me.columnDateModif = New Global.System.Data.DataColumn("DateModif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateModif)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
        End Sub
        Public Function NewRENDEZVOUSRow() As RENDEZVOUSRow
            Return CType(Me.NewRow,RENDEZVOUSRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RENDEZVOUSRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RENDEZVOUSRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RENDEZVOUSRowChanged(Me, New RENDEZVOUSRowChangeEvent(CType(e.Row,RENDEZVOUSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RENDEZVOUSRowChanging(Me, New RENDEZVOUSRowChangeEvent(CType(e.Row,RENDEZVOUSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RENDEZVOUSRowDeleted(Me, New RENDEZVOUSRowChangeEvent(CType(e.Row,RENDEZVOUSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RENDEZVOUSRowDeleting(Me, New RENDEZVOUSRowChangeEvent(CType(e.Row,RENDEZVOUSRow), e.Action))
        End Sub
        Public Sub RemoveRENDEZVOUSRow(ByVal row As RENDEZVOUSRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class RENDEZVOUSRow
        Inherits Global.System.Data.DataRow
        Private tableRENDEZVOUS As RENDEZVOUSDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRENDEZVOUS = CType(Me.Table,RENDEZVOUSDataTable)
        End Sub
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableRENDEZVOUS.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableRENDEZVOUS.IdColumn) = value
            End Set
        End Property
        Public Property Datedebut() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.DatedebutColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Datedebut'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.DatedebutColumn) = value
            End Set
        End Property
        Public Function IsDatedebutNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.DatedebutColumn)
        End Function
        Public Sub SetDatedebutNull()
            Me(Me.tableRENDEZVOUS.DatedebutColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Datefin() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.DatefinColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Datefin'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.DatefinColumn) = value
            End Set
        End Property
        Public Function IsDatefinNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.DatefinColumn)
        End Function
        Public Sub SetDatefinNull()
            Me(Me.tableRENDEZVOUS.DatefinColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Description'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.DescriptionColumn) = value
            End Set
        End Property
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.DescriptionColumn)
        End Function
        Public Sub SetDescriptionNull()
            Me(Me.tableRENDEZVOUS.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Status() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.StatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Status'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.StatusColumn) = value
            End Set
        End Property
        Public Function IsStatusNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.StatusColumn)
        End Function
        Public Sub SetStatusNull()
            Me(Me.tableRENDEZVOUS.StatusColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Sujet() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.SujetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Sujet'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.SujetColumn) = value
            End Set
        End Property
        Public Function IsSujetNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.SujetColumn)
        End Function
        Public Sub SetSujetNull()
            Me(Me.tableRENDEZVOUS.SujetColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Type'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.TypeColumn) = value
            End Set
        End Property
        Public Function IsTypeNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.TypeColumn)
        End Function
        Public Sub SetTypeNull()
            Me(Me.tableRENDEZVOUS.TypeColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Journee() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.JourneeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Journee'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.JourneeColumn) = value
            End Set
        End Property
        Public Function IsJourneeNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.JourneeColumn)
        End Function
        Public Sub SetJourneeNull()
            Me(Me.tableRENDEZVOUS.JourneeColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Location() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.LocationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Location'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.LocationColumn) = value
            End Set
        End Property
        Public Function IsLocationNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.LocationColumn)
        End Function
        Public Sub SetLocationNull()
            Me(Me.tableRENDEZVOUS.LocationColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Label() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.LabelColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Label'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.LabelColumn) = value
            End Set
        End Property
        Public Function IsLabelNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.LabelColumn)
        End Function
        Public Sub SetLabelNull()
            Me(Me.tableRENDEZVOUS.LabelColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Reminder() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.ReminderColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Reminder'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.ReminderColumn) = value
            End Set
        End Property
        Public Function IsReminderNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.ReminderColumn)
        End Function
        Public Sub SetReminderNull()
            Me(Me.tableRENDEZVOUS.ReminderColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Recurrence() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.RecurrenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Recurrence'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.RecurrenceColumn) = value
            End Set
        End Property
        Public Function IsRecurrenceNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.RecurrenceColumn)
        End Function
        Public Sub SetRecurrenceNull()
            Me(Me.tableRENDEZVOUS.RecurrenceColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Ressource() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.RessourceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Ressource'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.RessourceColumn) = value
            End Set
        End Property
        Public Function IsRessourceNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.RessourceColumn)
        End Function
        Public Sub SetRessourceNull()
            Me(Me.tableRENDEZVOUS.RessourceColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdContact() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.IdContactColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdContact'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.IdContactColumn) = value
            End Set
        End Property
        Public Function IsIdContactNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.IdContactColumn)
        End Function
        Public Sub SetIdContactNull()
            Me(Me.tableRENDEZVOUS.IdContactColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property NomContactExtra() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.NomContactExtraColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''NomContactExtra'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.NomContactExtraColumn) = value
            End Set
        End Property
        Public Function IsNomContactExtraNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.NomContactExtraColumn)
        End Function
        Public Sub SetNomContactExtraNull()
            Me(Me.tableRENDEZVOUS.NomContactExtraColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdAffaire() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.IdAffaireColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdAffaire'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.IdAffaireColumn) = value
            End Set
        End Property
        Public Function IsIdAffaireNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.IdAffaireColumn)
        End Function
        Public Sub SetIdAffaireNull()
            Me(Me.tableRENDEZVOUS.IdAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Auteur() As String
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.AuteurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Auteur'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.AuteurColumn) = value
            End Set
        End Property
        Public Function IsAuteurNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.AuteurColumn)
        End Function
        Public Sub SetAuteurNull()
            Me(Me.tableRENDEZVOUS.AuteurColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Rdv_Outlook() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.Rdv_OutlookColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Rdv_Outlook'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.Rdv_OutlookColumn) = value
            End Set
        End Property
        Public Function IsRdv_OutlookNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.Rdv_OutlookColumn)
        End Function
        Public Sub SetRdv_OutlookNull()
            Me(Me.tableRENDEZVOUS.Rdv_OutlookColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateModif() As Date
            Get
                Try 
                    Return CType(Me(Me.tableRENDEZVOUS.DateModifColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateModif'' dans la table ''RENDEZVOUS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableRENDEZVOUS.DateModifColumn) = value
            End Set
        End Property
        Public Function IsDateModifNull() As Boolean
            Return Me.IsNull(Me.tableRENDEZVOUS.DateModifColumn)
        End Function
        Public Sub SetDateModifNull()
            Me(Me.tableRENDEZVOUS.DateModifColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class RENDEZVOUSRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As RENDEZVOUSRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As RENDEZVOUSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As RENDEZVOUSRow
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
    Public Delegate Sub RENDEZVOUSRowChangeEventHandler(ByVal sender As Object, ByVal e As RENDEZVOUSRowChangeEvent)
End Class
