' The rest of the typed DataSet dst_Actions (the code the DataSet designer generates from its schema), as far as the
' files use it: the tables, rows and change events that the other pieces of dst_Actions do not hold.
Option Strict Off
Option Explicit On

Partial Public Class dst_Actions
    Inherits Global.System.Data.DataSet
    Partial Public Class ACTIONSDataTable
        Inherits Global.System.Data.TypedTableBase(Of ACTIONSRow)
        ''' <summary>
        ''' Each column field is set by InitClass in a new table and reset by name in InitVars in a
        ''' clone; the typed accessors read through these fields.
        ''' </summary>
        Private columnIdAction As Global.System.Data.DataColumn
        Private columnTypeAction As Global.System.Data.DataColumn
        Private columnTypeReceptionAction As Global.System.Data.DataColumn
        Private columnDateHeureAction As Global.System.Data.DataColumn
        Private columnObjetAction As Global.System.Data.DataColumn
        Private columnAuteurAction As Global.System.Data.DataColumn
        Private columnIdDossierAction As Global.System.Data.DataColumn
        Private columnIdAffaireAction As Global.System.Data.DataColumn
        Private columnLibelleAction As Global.System.Data.DataColumn
        Private columnEtatAction As Global.System.Data.DataColumn
        Private columnPiecesJointesAction As Global.System.Data.DataColumn
        Private columnArchive As Global.System.Data.DataColumn
        Private columnTypeEnregistrement As Global.System.Data.DataColumn
        Private columnCheminSousDossier As Global.System.Data.DataColumn
        Private columnPathFichier As Global.System.Data.DataColumn
        Private columnLiaisonCourrier As Global.System.Data.DataColumn
        Private columnIdMail As Global.System.Data.DataColumn
        ''' <summary>
        ''' BeginInit and EndInit bracket the column and constraint setup done in InitClass.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' This is the name that the StrongTypingException messages of ACTIONSRow cite.
            Me.TableName = "ACTIONS"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' The only column accessor here; ACTIONSRow.IdMail reads and writes through it.
        ''' </summary>
        Public ReadOnly Property IdMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMail
            End Get
        End Property
        ''' <summary>
        ''' Browsable(false) keeps Count out of designer property grids. It is the same number as
        ''' Rows.Count.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Casts the stored row to ACTIONSRow. An index outside 0 to Count - 1 throws from Rows.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As ACTIONSRow
            Get
                Return CType(Me.Rows(index),ACTIONSRow)
            End Get
        End Property
        ''' <summary>
        ''' The clone's columns are new objects, so InitVars points the fields at them. Otherwise
        ''' the typed accessors of the clone would use columns of another table.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ACTIONSDataTable = CType(MyBase.Clone,ACTIONSDataTable)
            cln.InitVars
            Return cln
        End Function
        ''' <summary>
        ''' DataTable.Clone and the serialization code call this, so clones are ACTIONSDataTable and
        ''' not plain DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ACTIONSDataTable()
        End Function
        ''' <summary>
        ''' A lookup by name returns Nothing when the clone lacks that column, and the matching
        ''' accessor then returns Nothing as well.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIdAction = MyBase.Columns("IdAction")
            Me.columnTypeAction = MyBase.Columns("TypeAction")
            Me.columnTypeReceptionAction = MyBase.Columns("TypeReceptionAction")
            Me.columnDateHeureAction = MyBase.Columns("DateHeureAction")
            Me.columnObjetAction = MyBase.Columns("ObjetAction")
            Me.columnAuteurAction = MyBase.Columns("AuteurAction")
            Me.columnIdDossierAction = MyBase.Columns("IdDossierAction")
            Me.columnIdAffaireAction = MyBase.Columns("IdAffaireAction")
            Me.columnLibelleAction = MyBase.Columns("LibelleAction")
            Me.columnEtatAction = MyBase.Columns("EtatAction")
            Me.columnPiecesJointesAction = MyBase.Columns("PiecesJointesAction")
            Me.columnArchive = MyBase.Columns("Archive")
            Me.columnTypeEnregistrement = MyBase.Columns("TypeEnregistrement")
            Me.columnCheminSousDossier = MyBase.Columns("CheminSousDossier")
            Me.columnPathFichier = MyBase.Columns("PathFichier")
            Me.columnLiaisonCourrier = MyBase.Columns("LiaisonCourrier")
            Me.columnIdMail = MyBase.Columns("IdMail")
        End Sub
        ''' <summary>
        ''' Column names and types here are what queries over ACTIONS fill into. IdMail is Long,
        ''' while the other ids are Integer.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIdAction = New Global.System.Data.DataColumn("IdAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAction)
            Me.columnTypeAction = New Global.System.Data.DataColumn("TypeAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeAction)
            Me.columnTypeReceptionAction = New Global.System.Data.DataColumn("TypeReceptionAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeReceptionAction)
            Me.columnDateHeureAction = New Global.System.Data.DataColumn("DateHeureAction", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateHeureAction)
            Me.columnObjetAction = New Global.System.Data.DataColumn("ObjetAction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObjetAction)
            Me.columnAuteurAction = New Global.System.Data.DataColumn("AuteurAction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAuteurAction)
            Me.columnIdDossierAction = New Global.System.Data.DataColumn("IdDossierAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdDossierAction)
            Me.columnIdAffaireAction = New Global.System.Data.DataColumn("IdAffaireAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaireAction)
            Me.columnLibelleAction = New Global.System.Data.DataColumn("LibelleAction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelleAction)
            Me.columnEtatAction = New Global.System.Data.DataColumn("EtatAction", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEtatAction)
            Me.columnPiecesJointesAction = New Global.System.Data.DataColumn("PiecesJointesAction", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPiecesJointesAction)
            Me.columnArchive = New Global.System.Data.DataColumn("Archive", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnArchive)
            Me.columnTypeEnregistrement = New Global.System.Data.DataColumn("TypeEnregistrement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeEnregistrement)
            Me.columnCheminSousDossier = New Global.System.Data.DataColumn("CheminSousDossier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCheminSousDossier)
            Me.columnPathFichier = New Global.System.Data.DataColumn("PathFichier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPathFichier)
            Me.columnLiaisonCourrier = New Global.System.Data.DataColumn("LiaisonCourrier", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLiaisonCourrier)
            Me.columnIdMail = New Global.System.Data.DataColumn("IdMail", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMail)
            ' The True argument also makes IdAction the table's PrimaryKey, which
            ' AdaptateurTable.Update takes as its key column.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdAction}, true))
            Me.columnIdAction.AutoIncrement = true
            ' New rows get -1, -2, -3…, values that cannot clash with positive ids from the
            ' database until the insert returns the real one.
            Me.columnIdAction.AutoIncrementSeed = -1
            Me.columnIdAction.AutoIncrementStep = -1
            ' ReadOnly stops code from changing IdAction once the row is in the table; Fill and
            ' the INSERT's returned record can still set it.
            Me.columnIdAction.ReadOnly = true
            Me.columnIdAction.AllowDBNull = false
            Me.columnIdAction.Unique = true
        End Sub
        ''' <summary>
        ''' NewRow and Fill build rows through this, so every row of the table is an ACTIONSRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ACTIONSRow(builder)
        End Function
        ''' <summary>
        ''' TypedTableBase uses this type to hand back ACTIONSRow from enumeration and NewRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ACTIONSRow)
        End Function
    End Class
    Partial Public Class ACTIONSRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' Cached typed table, so each property reaches its column without casting Me.Table again.
        ''' </summary>
        Private tableACTIONS As ACTIONSDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableACTIONS = CType(Me.Table,ACTIONSDataTable)
        End Sub
        Public Property IdMail() As Long
            Get
                Try 
                    ' A DBNull value cannot be cast to Long and raises InvalidCastException, which
                    ' the Catch turns into StrongTypingException.
                    Return CType(Me(Me.tableACTIONS.IdMailColumn),Long)
                Catch e As Global.System.InvalidCastException
                    ' The message names the IdMail column and the ACTIONS table, and the original
                    ' InvalidCastException is kept as InnerException.
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdMail'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                ' Stores the Long boxed; this property can never store DBNull.
                Me(Me.tableACTIONS.IdMailColumn) = value
            End Set
        End Property
    End Class
End Class
