' The rest of the typed DataSet dst_Actions (the code the DataSet designer generates from its schema): the tables,
' rows and change events that the other pieces of dst_Actions do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_Actions")>  _
Partial Public Class dst_Actions
    Inherits Global.System.Data.DataSet
    Private tableACTIONS As ACTIONSDataTable
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    <Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property ACTIONS() As ACTIONSDataTable
        Get
            Return Me.tableACTIONS
        End Get
    End Property
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_Actions = CType(MyBase.Clone,dst_Actions)
        cln.InitVars()
        Return cln
    End Function
    Friend Sub InitVars()
        Me.tableACTIONS = CType(MyBase.Tables("ACTIONS"),ACTIONSDataTable)
        If (Not (Me.tableACTIONS) Is Nothing) Then
            Me.tableACTIONS.InitVars()
        End If
    End Sub
    Private Sub InitClass()
        Me.DataSetName = "dst_Actions"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.tableACTIONS = New ACTIONSDataTable()
        MyBase.Tables.Add(Me.tableACTIONS)
    End Sub
    Partial Public Class ACTIONSDataTable
        Inherits Global.System.Data.TypedTableBase(Of ACTIONSRow)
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
        Public Sub New()
            MyBase.New()
            Me.TableName = "ACTIONS"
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
        Public ReadOnly Property IdActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAction
            End Get
        End Property
        Public ReadOnly Property TypeActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeAction
            End Get
        End Property
        Public ReadOnly Property TypeReceptionActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeReceptionAction
            End Get
        End Property
        Public ReadOnly Property DateHeureActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateHeureAction
            End Get
        End Property
        Public ReadOnly Property ObjetActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObjetAction
            End Get
        End Property
        Public ReadOnly Property AuteurActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAuteurAction
            End Get
        End Property
        Public ReadOnly Property IdDossierActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdDossierAction
            End Get
        End Property
        Public ReadOnly Property IdAffaireActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaireAction
            End Get
        End Property
        Public ReadOnly Property LibelleActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelleAction
            End Get
        End Property
        Public ReadOnly Property EtatActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEtatAction
            End Get
        End Property
        Public ReadOnly Property PiecesJointesActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPiecesJointesAction
            End Get
        End Property
        Public ReadOnly Property ArchiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnArchive
            End Get
        End Property
        Public ReadOnly Property TypeEnregistrementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeEnregistrement
            End Get
        End Property
        Public ReadOnly Property CheminSousDossierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCheminSousDossier
            End Get
        End Property
        Public ReadOnly Property PathFichierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPathFichier
            End Get
        End Property
        Public ReadOnly Property LiaisonCourrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLiaisonCourrier
            End Get
        End Property
        Public ReadOnly Property IdMailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMail
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As ACTIONSRow
            Get
                Return CType(Me.Rows(index),ACTIONSRow)
            End Get
        End Property
        Public Event ACTIONSRowChanging As ACTIONSRowChangeEventHandler
        Public Event ACTIONSRowChanged As ACTIONSRowChangeEventHandler
        Public Event ACTIONSRowDeleting As ACTIONSRowChangeEventHandler
        Public Event ACTIONSRowDeleted As ACTIONSRowChangeEventHandler
        Public Overloads Sub AddACTIONSRow(ByVal row As ACTIONSRow)
            Me.Rows.Add(row)
        End Sub
        Public Function FindByIdAction(ByVal IdAction As Integer) As ACTIONSRow
            Return CType(Me.Rows.Find(New Object() {IdAction}),ACTIONSRow)
        End Function
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ACTIONSDataTable = CType(MyBase.Clone,ACTIONSDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ACTIONSDataTable()
        End Function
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdAction}, true))
            Me.columnIdAction.AutoIncrement = true
            Me.columnIdAction.AutoIncrementSeed = -1
            Me.columnIdAction.AutoIncrementStep = -1
            Me.columnIdAction.ReadOnly = true
            Me.columnIdAction.AllowDBNull = false
            Me.columnIdAction.Unique = true
        End Sub
        Public Function NewACTIONSRow() As ACTIONSRow
            Return CType(Me.NewRow,ACTIONSRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ACTIONSRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ACTIONSRow)
        End Function
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ACTIONSRowChanged(Me, New ACTIONSRowChangeEvent(CType(e.Row,ACTIONSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ACTIONSRowChanging(Me, New ACTIONSRowChangeEvent(CType(e.Row,ACTIONSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ACTIONSRowDeleted(Me, New ACTIONSRowChangeEvent(CType(e.Row,ACTIONSRow), e.Action))
        End Sub
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ACTIONSRowDeleting(Me, New ACTIONSRowChangeEvent(CType(e.Row,ACTIONSRow), e.Action))
        End Sub
        Public Sub RemoveACTIONSRow(ByVal row As ACTIONSRow)
            Me.Rows.Remove(row)
        End Sub
    End Class
    Partial Public Class ACTIONSRow
        Inherits Global.System.Data.DataRow
        Private tableACTIONS As ACTIONSDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableACTIONS = CType(Me.Table,ACTIONSDataTable)
        End Sub
        Public Property IdAction() As Integer
            Get
                Return CType(Me(Me.tableACTIONS.IdActionColumn),Integer)
            End Get
            Set
                Me(Me.tableACTIONS.IdActionColumn) = value
            End Set
        End Property
        Public Property TypeAction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.TypeActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.TypeActionColumn) = value
            End Set
        End Property
        Public Function IsTypeActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.TypeActionColumn)
        End Function
        Public Sub SetTypeActionNull()
            Me(Me.tableACTIONS.TypeActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TypeReceptionAction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.TypeReceptionActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeReceptionAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.TypeReceptionActionColumn) = value
            End Set
        End Property
        Public Function IsTypeReceptionActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.TypeReceptionActionColumn)
        End Function
        Public Sub SetTypeReceptionActionNull()
            Me(Me.tableACTIONS.TypeReceptionActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property DateHeureAction() As Date
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.DateHeureActionColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateHeureAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.DateHeureActionColumn) = value
            End Set
        End Property
        Public Function IsDateHeureActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.DateHeureActionColumn)
        End Function
        Public Sub SetDateHeureActionNull()
            Me(Me.tableACTIONS.DateHeureActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property ObjetAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.ObjetActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ObjetAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.ObjetActionColumn) = value
            End Set
        End Property
        Public Function IsObjetActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.ObjetActionColumn)
        End Function
        Public Sub SetObjetActionNull()
            Me(Me.tableACTIONS.ObjetActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property AuteurAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.AuteurActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''AuteurAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.AuteurActionColumn) = value
            End Set
        End Property
        Public Function IsAuteurActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.AuteurActionColumn)
        End Function
        Public Sub SetAuteurActionNull()
            Me(Me.tableACTIONS.AuteurActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdDossierAction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.IdDossierActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdDossierAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.IdDossierActionColumn) = value
            End Set
        End Property
        Public Function IsIdDossierActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.IdDossierActionColumn)
        End Function
        Public Sub SetIdDossierActionNull()
            Me(Me.tableACTIONS.IdDossierActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdAffaireAction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.IdAffaireActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdAffaireAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.IdAffaireActionColumn) = value
            End Set
        End Property
        Public Function IsIdAffaireActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.IdAffaireActionColumn)
        End Function
        Public Sub SetIdAffaireActionNull()
            Me(Me.tableACTIONS.IdAffaireActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property LibelleAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.LibelleActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LibelleAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.LibelleActionColumn) = value
            End Set
        End Property
        Public Function IsLibelleActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.LibelleActionColumn)
        End Function
        Public Sub SetLibelleActionNull()
            Me(Me.tableACTIONS.LibelleActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property EtatAction() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.EtatActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''EtatAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.EtatActionColumn) = value
            End Set
        End Property
        Public Function IsEtatActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.EtatActionColumn)
        End Function
        Public Sub SetEtatActionNull()
            Me(Me.tableACTIONS.EtatActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property PiecesJointesAction() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.PiecesJointesActionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''PiecesJointesAction'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.PiecesJointesActionColumn) = value
            End Set
        End Property
        Public Function IsPiecesJointesActionNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.PiecesJointesActionColumn)
        End Function
        Public Sub SetPiecesJointesActionNull()
            Me(Me.tableACTIONS.PiecesJointesActionColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property Archive() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.ArchiveColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Archive'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.ArchiveColumn) = value
            End Set
        End Property
        Public Function IsArchiveNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.ArchiveColumn)
        End Function
        Public Sub SetArchiveNull()
            Me(Me.tableACTIONS.ArchiveColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property TypeEnregistrement() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.TypeEnregistrementColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeEnregistrement'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.TypeEnregistrementColumn) = value
            End Set
        End Property
        Public Function IsTypeEnregistrementNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.TypeEnregistrementColumn)
        End Function
        Public Sub SetTypeEnregistrementNull()
            Me(Me.tableACTIONS.TypeEnregistrementColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property CheminSousDossier() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.CheminSousDossierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''CheminSousDossier'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.CheminSousDossierColumn) = value
            End Set
        End Property
        Public Function IsCheminSousDossierNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.CheminSousDossierColumn)
        End Function
        Public Sub SetCheminSousDossierNull()
            Me(Me.tableACTIONS.CheminSousDossierColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property PathFichier() As String
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.PathFichierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''PathFichier'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.PathFichierColumn) = value
            End Set
        End Property
        Public Function IsPathFichierNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.PathFichierColumn)
        End Function
        Public Sub SetPathFichierNull()
            Me(Me.tableACTIONS.PathFichierColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property LiaisonCourrier() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.LiaisonCourrierColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LiaisonCourrier'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.LiaisonCourrierColumn) = value
            End Set
        End Property
        Public Function IsLiaisonCourrierNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.LiaisonCourrierColumn)
        End Function
        Public Sub SetLiaisonCourrierNull()
            Me(Me.tableACTIONS.LiaisonCourrierColumn) = Global.System.Convert.DBNull
        End Sub
        Public Property IdMail() As Long
            Get
                Try 
                    Return CType(Me(Me.tableACTIONS.IdMailColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdMail'' dans la table ''ACTIONS'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableACTIONS.IdMailColumn) = value
            End Set
        End Property
        Public Function IsIdMailNull() As Boolean
            Return Me.IsNull(Me.tableACTIONS.IdMailColumn)
        End Function
        Public Sub SetIdMailNull()
            Me(Me.tableACTIONS.IdMailColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    Public Class ACTIONSRowChangeEvent
        Inherits Global.System.EventArgs
        Private eventRow As ACTIONSRow
        Private eventAction As Global.System.Data.DataRowAction
        Public Sub New(ByVal row As ACTIONSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        Public ReadOnly Property Row() As ACTIONSRow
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
    Public Delegate Sub ACTIONSRowChangeEventHandler(ByVal sender As Object, ByVal e As ACTIONSRowChangeEvent)
End Class
