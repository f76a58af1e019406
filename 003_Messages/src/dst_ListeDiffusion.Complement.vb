' The rest of the typed DataSet dst_ListeDiffusion (the code the DataSet designer generates from its schema), as far as the
' files use it: the tables, rows and change events that the other pieces of dst_ListeDiffusion do not hold.
Option Strict Off
Option Explicit On

Partial Public Class dst_ListeDiffusion
    Inherits Global.System.Data.DataSet
    Partial Public Class CONTACT_LISTE_DIFFUSIONDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACT_LISTE_DIFFUSIONRow)
        ''' <summary>
        ''' Each column field is set twice: by InitClass when the table is built, and by InitVars
        ''' when a clone has to be rebound to its own columns. Adding a column to this schema
        ''' therefore needs a field, an accessor, and a line in both methods, with the same name
        ''' string in each.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnLibelle As Global.System.Data.DataColumn
        Private columnestPrive As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds an empty table named CONTACT_LISTE_DIFFUSION. TableName is set first because it
        ''' is the key under which a containing DataSet finds the table. InitClass runs between
        ''' BeginInit and EndInit, so the four columns and the primary-key constraint are all in
        ''' place before the table leaves its initializing state.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT_LISTE_DIFFUSION"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' The column accessors return the DataColumn objects themselves, so callers can build
        ''' filters, sort expressions or bindings against them without spelling the column names out
        ''' as strings.
        ''' </summary>
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property
        Public ReadOnly Property estPriveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnestPrive
            End Get
        End Property
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        ''' <summary>
        ''' Count mirrors Rows.Count, including rows marked deleted but not yet accepted.
        ''' Browsable(false) keeps it out of designer property grids.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Default property: table(i) returns the i-th row in Rows order, already cast to the typed
        ''' row. An index outside 0..Count-1 throws from the underlying row collection rather than
        ''' returning Nothing.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACT_LISTE_DIFFUSIONRow
            Get
                Return CType(Me.Rows(index),CONTACT_LISTE_DIFFUSIONRow)
            End Get
        End Property
        ''' <summary>
        ''' The row must come from NewCONTACT_LISTE_DIFFUSIONRow on this same table and must not
        ''' already be attached. Adding it checks the primary key on Id, so a duplicate Id throws a
        ''' ConstraintException and the row stays detached.
        ''' </summary>
        Public Overloads Sub AddCONTACT_LISTE_DIFFUSIONRow(ByVal row As CONTACT_LISTE_DIFFUSIONRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Looks the row up through the primary key that InitClass declared on Id. It returns
        ''' Nothing when no row has that key, for example FindById(-1) before the first row has been
        ''' added.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As CONTACT_LISTE_DIFFUSIONRow
            Return CType(Me.Rows.Find(New Object() {Id}),CONTACT_LISTE_DIFFUSIONRow)
        End Function
        ''' <summary>
        ''' MyBase.Clone copies only the schema, with no rows, into a fresh instance obtained from
        ''' CreateInstance. InitVars then re-reads each column by name, so the private fields point
        ''' at the clone's own columns. Without that step the clone's accessors could hand back
        ''' columns that belong to another table.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_LISTE_DIFFUSIONDataTable = CType(MyBase.Clone,CONTACT_LISTE_DIFFUSIONDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' This override makes the base Clone and Copy produce a CONTACT_LISTE_DIFFUSIONDataTable
        ''' rather than a plain DataTable, which the cast in Clone relies on.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_LISTE_DIFFUSIONDataTable()
        End Function
        ''' <summary>
        ''' Binds the fields to columns that already exist, looking each up by name. If a name here
        ''' did not match the one used in InitClass, Columns(name) would return Nothing and every
        ''' accessor and typed property for that column would fail.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnestPrive = MyBase.Columns("estPrive")
            Me.columnLogin = MyBase.Columns("Login")
        End Sub
        ''' <summary>
        ''' Creates the columns in schema order and makes Id the primary key. Id is an auto-number
        ''' that counts down from -1, so rows added locally get -1, -2, -3 and so on. Those negative
        ''' keys stay apart from any zero-or-positive Id already loaded into the table.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnestPrive = New Global.System.Data.DataColumn("estPrive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnestPrive)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            ' The final True makes this constraint the table's primary key. That key is what
            ' Rows.Find, and so FindById, needs in order to work at all.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            ' With seed -1 and step -1, the first new row gets Id -1 and the second gets -2.
            ' ReadOnly then rejects any later assignment to Id once the row is attached, and
            ' AllowDBNull false and Unique repeat what the primary key already enforces.
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
        End Sub
        ''' <summary>
        ''' Returns a detached row that has this table's schema, with Id already taken from the
        ''' countdown. The cast succeeds because NewRow builds the row through NewRowFromBuilder
        ''' below. The row only joins the table when it is passed to AddCONTACT_LISTE_DIFFUSIONRow.
        ''' </summary>
        Public Function NewCONTACT_LISTE_DIFFUSIONRow() As CONTACT_LISTE_DIFFUSIONRow
            Return CType(Me.NewRow,CONTACT_LISTE_DIFFUSIONRow)
        End Function
        ''' <summary>
        ''' The base class calls this for each row it creates, whether through NewRow, loading or
        ''' merging. That is why rows in this table are CONTACT_LISTE_DIFFUSIONRow instances and the
        ''' casts in Item and FindById do not fail on type.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_LISTE_DIFFUSIONRow(builder)
        End Function
        ''' <summary>
        ''' Tells the typed-table base which row class to report, so enumerating the table yields
        ''' CONTACT_LISTE_DIFFUSIONRow items.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_LISTE_DIFFUSIONRow)
        End Function
    End Class
    Partial Public Class CONTACT_LISTE_DIFFUSIONRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Caches the owning table, so each property reaches its column through that table's
        ''' accessor instead of looking it up by name on every read.
        ''' </summary>
        Private tableCONTACT_LISTE_DIFFUSION As CONTACT_LISTE_DIFFUSIONDataTable
        ''' <summary>
        ''' The constructor is Friend because rows are created only through NewRowFromBuilder. The
        ''' cast succeeds because the builder comes from a CONTACT_LISTE_DIFFUSIONDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_LISTE_DIFFUSION = CType(Me.Table,CONTACT_LISTE_DIFFUSIONDataTable)
        End Sub
        ''' <summary>
        ''' This getter has no DBNull guard because the column forbids DBNull. The setter throws
        ''' once the row is in the table, because the Id column is read-only.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION.IdColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Libelle, estPrive and Login may hold DBNull. Casting DBNull raises InvalidCastException,
        ''' which each getter rethrows as a StrongTypingException whose message names the column and
        ''' the table. When Libelle may be missing, test IsLibelleNull before reading it.
        ''' </summary>
        Public Property Libelle() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION.LibelleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Libelle'' dans la table ''CONTACT_LISTE_DIFFUSION'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION.LibelleColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when Libelle holds DBNull, which is exactly the case in which the Libelle
        ''' getter throws.
        ''' </summary>
        Public Function IsLibelleNull() As Boolean
            Return Me.IsNull(Me.tableCONTACT_LISTE_DIFFUSION.LibelleColumn)
        End Function
        ''' <summary>
        ''' A row created by NewRow and never assigned holds DBNull here, so reading estPrive before
        ''' setting it raises a StrongTypingException instead of returning False.
        ''' </summary>
        Public Property estPrive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION.estPriveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''estPrive'' dans la table ''CONTACT_LISTE_DIFFUSION'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION.estPriveColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' InitClass puts no uniqueness or null rule on Login, so several rows may share a Login
        ''' and it may be DBNull. In that case this getter throws.
        ''' </summary>
        Public Property Login() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION.LoginColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Login'' dans la table ''CONTACT_LISTE_DIFFUSION'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION.LoginColumn) = value
            End Set
        End Property
    End Class
    Partial Public Class CONTACT_LISTE_DIFFUSION_CONTACTSDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONTACT_LISTE_DIFFUSION_CONTACTSRow)
        ''' <summary>
        ''' columnId backs the primary key and the auto-number. All five fields are rebound by
        ''' InitVars after a clone, so names must stay in step with InitClass.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnIdListe As Global.System.Data.DataColumn
        Private columnType As Global.System.Data.DataColumn
        Private columnLibelle As Global.System.Data.DataColumn
        Private columnAdresse As Global.System.Data.DataColumn
        ''' <summary>
        ''' Same construction sequence as the list table, under the name
        ''' CONTACT_LISTE_DIFFUSION_CONTACTS. The columns and the key are complete before EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "CONTACT_LISTE_DIFFUSION_CONTACTS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' IdListe is the only non-key column declared non-null in InitClass. Rows cannot be added
        ''' while it is unset.
        ''' </summary>
        Public ReadOnly Property IdListeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdListe
            End Get
        End Property
        ''' <summary>
        ''' Type is a plain Integer column with no range rule here, so any Integer value, or DBNull,
        ''' is accepted.
        ''' </summary>
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property
        Public ReadOnly Property AdresseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdresse
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As CONTACT_LISTE_DIFFUSION_CONTACTSRow
            Get
                Return CType(Me.Rows(index),CONTACT_LISTE_DIFFUSION_CONTACTSRow)
            End Get
        End Property
        Public Overloads Sub AddCONTACT_LISTE_DIFFUSION_CONTACTSRow(ByVal row As CONTACT_LISTE_DIFFUSION_CONTACTSRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Uses the primary key on Id that InitClass declares. It returns Nothing when the key is
        ''' absent, for example any positive Id in a table holding only locally added rows (-1, -2,
        ''' …).
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As CONTACT_LISTE_DIFFUSION_CONTACTSRow
            Return CType(Me.Rows.Find(New Object() {Id}),CONTACT_LISTE_DIFFUSION_CONTACTSRow)
        End Function
        ''' <summary>
        ''' After the schema-only copy, InitVars rebinds the five column fields to the clone's own
        ''' columns, so typed access on the clone reads the clone's data.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONTACT_LISTE_DIFFUSION_CONTACTSDataTable = CType(MyBase.Clone,CONTACT_LISTE_DIFFUSION_CONTACTSDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONTACT_LISTE_DIFFUSION_CONTACTSDataTable()
        End Function
        ''' <summary>
        ''' Binds fields by column name after cloning. A mismatch with the names used in InitClass
        ''' leaves a field Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdListe = MyBase.Columns("IdListe")
            Me.columnType = MyBase.Columns("Type")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnAdresse = MyBase.Columns("Adresse")
        End Sub
        ''' <summary>
        ''' Builds the five columns and the primary key on Id. As in the list table, new rows get Id
        ''' -1, then -2, and so on. Id is read-only once the row is attached, and IdListe is
        ''' required.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnIdListe = New Global.System.Data.DataColumn("IdListe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdListe)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnAdresse = New Global.System.Data.DataColumn("Adresse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdresse)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' With AllowDBNull false, adding a row whose IdListe was never set throws
            ' NoNullAllowedException, and the row stays detached.
            Me.columnIdListe.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached typed row whose Id has already been taken from the countdown. IdListe
        ''' must be set before the row is added, or the add fails.
        ''' </summary>
        Public Function NewCONTACT_LISTE_DIFFUSION_CONTACTSRow() As CONTACT_LISTE_DIFFUSION_CONTACTSRow
            Return CType(Me.NewRow,CONTACT_LISTE_DIFFUSION_CONTACTSRow)
        End Function
        ''' <summary>
        ''' Builds every row of this table as a CONTACT_LISTE_DIFFUSION_CONTACTSRow, which the casts
        ''' in Item and FindById rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONTACT_LISTE_DIFFUSION_CONTACTSRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONTACT_LISTE_DIFFUSION_CONTACTSRow)
        End Function
    End Class
    Partial Public Class CONTACT_LISTE_DIFFUSION_CONTACTSRow
        Inherits Global.System.Data.DataRow
        Private tableCONTACT_LISTE_DIFFUSION_CONTACTS As CONTACT_LISTE_DIFFUSION_CONTACTSDataTable
        ''' <summary>
        ''' Caches the owning table, typed, for the column accessors below. Rows are created only
        ''' through NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS = CType(Me.Table,CONTACT_LISTE_DIFFUSION_CONTACTSDataTable)
        End Sub
        ''' <summary>
        ''' No DBNull guard is needed here because the column is declared non-null. A detached row
        ''' that was never assigned still holds DBNull, however, and then this getter throws
        ''' InvalidCastException directly.
        ''' </summary>
        Public Property IdListe() As Integer
            Get
                Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.IdListeColumn),Integer)
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.IdListeColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Casting DBNull to Integer throws, so a Type value that was never set surfaces as a
        ''' StrongTypingException.
        ''' </summary>
        Public Property Type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.TypeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Type'' dans la table ''CONTACT_LISTE_DIFFUSION_CONTACTS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.TypeColumn) = value
            End Set
        End Property
        Public Property Libelle() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.LibelleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Libelle'' dans la table ''CONTACT_LISTE_DIFFUSION_CONTACTS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.LibelleColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Adresse follows the same pattern: the value is returned as stored, and DBNull becomes a
        ''' StrongTypingException naming the Adresse column.
        ''' </summary>
        Public Property Adresse() As String
            Get
                Try 
                    Return CType(Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.AdresseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Adresse'' dans la table ''CONTACT_LISTE_DIFFUSION_CONTACTS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCONTACT_LISTE_DIFFUSION_CONTACTS.AdresseColumn) = value
            End Set
        End Property
    End Class
End Class
