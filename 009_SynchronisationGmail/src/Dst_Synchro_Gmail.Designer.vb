' Typed DataSet Dst_Synchro_Gmail: the Google accounts that the contacts are synchronised with
' (table SYNCHRO_GMAIL: IdSynchro, Compte, LastmailUpdate), written in the shape of the other DataSets.
Option Strict Off
Option Explicit On

Partial Public Class Dst_Synchro_Gmail
    Inherits Global.System.Data.DataSet
    Private tableSYNCHRO_GMAIL As SYNCHRO_GMAILDataTable
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    Public ReadOnly Property SYNCHRO_GMAIL() As SYNCHRO_GMAILDataTable
        Get
            Return Me.tableSYNCHRO_GMAIL
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As Dst_Synchro_Gmail = CType(MyBase.Clone(), Dst_Synchro_Gmail)
        cln.InitVars()
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableSYNCHRO_GMAIL = CType(MyBase.Tables("SYNCHRO_GMAIL"), SYNCHRO_GMAILDataTable)
        If (Not (Me.tableSYNCHRO_GMAIL) Is Nothing) Then Me.tableSYNCHRO_GMAIL.InitVars()
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "Dst_Synchro_Gmail"
        Me.Namespace = "http://tempuri.org/Dst_Synchro_Gmail.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSYNCHRO_GMAIL = New SYNCHRO_GMAILDataTable()
        MyBase.Tables.Add(Me.tableSYNCHRO_GMAIL)
    End Sub
    Partial Public Class SYNCHRO_GMAILDataTable
        Inherits Global.System.Data.TypedTableBase(Of SYNCHRO_GMAILRow)
        Private columnIdSynchro As Global.System.Data.DataColumn
        Private columnCompte As Global.System.Data.DataColumn
        Private columnLastmailUpdate As Global.System.Data.DataColumn
        Private Sub InitClass()
            Me.columnIdSynchro = New Global.System.Data.DataColumn("IdSynchro", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdSynchro)
            Me.columnIdSynchro.AllowDBNull = False
            Me.columnCompte = New Global.System.Data.DataColumn("Compte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompte)
            Me.columnLastmailUpdate = New Global.System.Data.DataColumn("LastmailUpdate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLastmailUpdate)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdSynchro}, True))
            Me.columnIdSynchro.AutoIncrement = True
            Me.columnIdSynchro.AutoIncrementSeed = -1
            Me.columnIdSynchro.AutoIncrementStep = -1
            Me.columnIdSynchro.ReadOnly = True
        End Sub
        Friend Sub InitVars()
            Me.columnIdSynchro = MyBase.Columns("IdSynchro")
            Me.columnCompte = MyBase.Columns("Compte")
            Me.columnLastmailUpdate = MyBase.Columns("LastmailUpdate")
        End Sub
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal index As Integer) As SYNCHRO_GMAILRow
            Get
                Return CType(Me.Rows(index), SYNCHRO_GMAILRow)
            End Get
        End Property
        Public Function NewSYNCHRO_GMAILRow() As SYNCHRO_GMAILRow
            Return CType(Me.NewRow, SYNCHRO_GMAILRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SYNCHRO_GMAILRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SYNCHRO_GMAILRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SYNCHRO_GMAILDataTable = CType(MyBase.Clone, SYNCHRO_GMAILDataTable)
            cln.InitVars()
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SYNCHRO_GMAILDataTable()
        End Function
        Public Sub New()
            MyBase.New()
            Me.TableName = "SYNCHRO_GMAIL"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then Me.CaseSensitive = table.CaseSensitive
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Me.Locale = table.Locale
            If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        Public ReadOnly Property IdSynchroColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdSynchro
            End Get
        End Property
        Public ReadOnly Property CompteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompte
            End Get
        End Property
        Public ReadOnly Property LastmailUpdateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastmailUpdate
            End Get
        End Property
        Public Overloads Sub AddSYNCHRO_GMAILRow(ByVal row As SYNCHRO_GMAILRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByIdSynchro(ByVal IdSynchro As Integer) As SYNCHRO_GMAILRow
            Return CType(Me.Rows.Find(New Object() {IdSynchro}), SYNCHRO_GMAILRow)
        End Function
    End Class
    Partial Public Class SYNCHRO_GMAILRow
        Inherits Global.System.Data.DataRow
        Private tableSYNCHRO_GMAIL As SYNCHRO_GMAILDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSYNCHRO_GMAIL = CType(Me.Table, SYNCHRO_GMAILDataTable)
        End Sub
        Public Property IdSynchro() As Integer
            Get
                Return CType(Me(Me.tableSYNCHRO_GMAIL.IdSynchroColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableSYNCHRO_GMAIL.IdSynchroColumn) = value
            End Set
        End Property
        Public Property Compte() As String
            Get
                Try
                    Return CType(Me(Me.tableSYNCHRO_GMAIL.CompteColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Compte' dans la table 'SYNCHRO_GMAIL' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableSYNCHRO_GMAIL.CompteColumn) = value
            End Set
        End Property
        Public Property LastmailUpdate() As Date
            Get
                Try
                    Return CType(Me(Me.tableSYNCHRO_GMAIL.LastmailUpdateColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LastmailUpdate' dans la table 'SYNCHRO_GMAIL' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableSYNCHRO_GMAIL.LastmailUpdateColumn) = value
            End Set
        End Property
        Public Function IsCompteNull() As Boolean
            Return Me.IsNull(Me.tableSYNCHRO_GMAIL.CompteColumn)
        End Function
        Public Sub SetCompteNull()
            Me(Me.tableSYNCHRO_GMAIL.CompteColumn) = Global.System.Convert.DBNull
        End Sub
        Public Function IsLastmailUpdateNull() As Boolean
            Return Me.IsNull(Me.tableSYNCHRO_GMAIL.LastmailUpdateColumn)
        End Function
        Public Sub SetLastmailUpdateNull()
            Me(Me.tableSYNCHRO_GMAIL.LastmailUpdateColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Delegate Sub SYNCHRO_GMAILRowChangeEventHandler(ByVal sender As Object, ByVal e As SYNCHRO_GMAILRowChangeEvent)
    Public Class SYNCHRO_GMAILRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As SYNCHRO_GMAILRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As SYNCHRO_GMAILRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As SYNCHRO_GMAILRow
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
End Class
