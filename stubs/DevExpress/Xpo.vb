' Stand-in for DevExpress XPO (the object-relational layer of DevExpress, not served), over System.Data.SqlClient:
' a persistent class maps to the table its Persistent attribute names; its public fields, its read/write public
' properties and its fields marked Persistent map to the columns of that table (the columns the table has).
' Sessions load (queries, criteria strings as SQL conditions), save (insert or update by the key) and delete.
Imports System.Data.SqlClient
Imports System.Reflection
Imports DevExpress.Xpo.Metadata

Namespace DevExpress.Xpo.DB
    ''' <summary>Positional query parameters (@p0, @p1...).</summary>
    Partial Public Class QueryParameterCollection
        Inherits List(Of DevExpress.Data.Filtering.OperandValue)
        Public Sub New(ParamArray values As DevExpress.Data.Filtering.OperandValue())
            AddRange(values)
        End Sub
        Friend ReadOnly Property Names As String()
            Get
                Return Enumerable.Range(0, Count).Select(Function(i) "@p" & i).ToArray
            End Get
        End Property
        Friend ReadOnly Property Values As Object()
            Get
                Return Me.Select(Function(v) v.Value).ToArray
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This stub has only two members. DevExpress also defines SchemaOnly and SchemaAlreadyExists.
    ''' </summary>
    Public Enum AutoCreateOption
        DatabaseAndSchema = 0
        None = 2
    End Enum
End Namespace

Namespace DevExpress.Data.Filtering
    ''' <summary>A criteria: its text, each parameter (?) named @c0, @c1... and its value handed on as a SqlParameter.</summary>
    Partial Public Class CriteriaOperator
        Private ReadOnly m_Text As String
        Friend ReadOnly Values As New List(Of Object)
        Protected Sub New(text As String)
            m_Text = text
        End Sub
        Public Shared Function Parse(criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            Dim sb As New System.Text.StringBuilder
            Dim values As New List(Of Object)
            Dim inQuote = False
            For Each ch In criteria
                If ch = "'"c Then inQuote = Not inQuote
                If ch = "?"c AndAlso Not inQuote AndAlso parameters IsNot Nothing AndAlso values.Count < parameters.Length Then
                    sb.Append("@c" & values.Count)
                    values.Add(parameters(values.Count))
                Else
                    sb.Append(ch)
                End If
            Next
            Dim c As New CriteriaOperator(sb.ToString)
            c.Values.AddRange(values)
            Return c
        End Function
        Public Overrides Function ToString() As String
            Return m_Text
        End Function
        Public Shared Function ToSql(c As CriteriaOperator) As String
            Return If(c Is Nothing, "", c.m_Text)
        End Function
    End Class
End Namespace

Namespace DevExpress.Xpo

    <AttributeUsage(AttributeTargets.Class Or AttributeTargets.Field Or AttributeTargets.Property)>
    Public Class PersistentAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
        Public Sub New(mapTo As String)
            Me.MapTo = mapTo
        End Sub
        Public ReadOnly Property MapTo As String
    End Class

    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
    Public Class KeyAttribute
        Inherits Attribute
        Public Sub New()
        End Sub
        Public Sub New(autoGenerate As Boolean)
            Me.AutoGenerate = autoGenerate
        End Sub
        Public ReadOnly Property AutoGenerate As Boolean = True
    End Class

    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property)>
    Public Class PersistentAliasAttribute
        Inherits Attribute
        Public Sub New(expression As String)
            Me.AliasExpression = expression
        End Sub
        Public ReadOnly Property AliasExpression As String
    End Class

    <AttributeUsage(AttributeTargets.Field Or AttributeTargets.Property Or AttributeTargets.Class)>
    Public Class NonPersistentAttribute
        Inherits Attribute
    End Class

    ''' <summary>The connection a session works through.</summary>
    Public Interface IDataLayer
        ReadOnly Property ConnectionString As String
    End Interface

    Partial Public Class SimpleDataLayer
        Implements IDataLayer
        Public Shared Property SuppressReentrancyAndThreadSafetyCheck As Boolean
        ''' <summary>
        ''' This stub builds the layer from a connection string. The DevExpress SimpleDataLayer is
        ''' built over an IDataStore provider.
        ''' </summary>
        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
        Public ReadOnly Property ConnectionString As String Implements IDataLayer.ConnectionString
    End Class

    Partial Public Class XpoDefault
        Public Shared Property DataLayer As IDataLayer
        Public Shared Property ConnectionString As String

        ''' <summary>A data layer over a SQL Server connection string (an XpoProvider entry is dropped).</summary>
        Public Shared Function GetDataLayer(connectionString As String, autoCreate As DevExpress.Xpo.DB.AutoCreateOption) As IDataLayer
            ' The autoCreate argument is ignored, and any XpoProvider entry is dropped, so the
            ' layer always goes through SqlClient to SQL Server. DevExpress picks the provider
            ' from XpoProvider and creates the database or schema as the option asks.
            Dim parts = connectionString.Split(";"c).Where(Function(p) Not p.Trim.StartsWith("XpoProvider", StringComparison.OrdinalIgnoreCase))
            Return New SimpleDataLayer(String.Join(";", parts))
        End Function
    End Class

    ''' <summary>A session: the connection, the loaded objects, the transaction.</summary>
    Partial Public Class Session
        Inherits Component
        Implements System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Private m_Layer As IDataLayer
        Private m_ConnectionString As String
        Friend ReadOnly Modified As New List(Of Object)
        Private m_Connection As SqlConnection
        Private m_Transaction As SqlTransaction
        Public Property TrackPropertiesModifications As Boolean
        Public Property IsObjectModifiedOnNonPersistentPropertyChange As Boolean?

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub New(layer As IDataLayer)
            m_Layer = layer
        End Sub

        Public Property ConnectionString As String
            Get
                If m_ConnectionString IsNot Nothing Then Return m_ConnectionString
                Dim l = If(m_Layer, XpoDefault.DataLayer)
                Return If(l Is Nothing, XpoDefault.ConnectionString, l.ConnectionString)
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property DataLayer As IDataLayer
            Get
                Return m_Layer
            End Get
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return m_Layer IsNot Nothing OrElse m_ConnectionString IsNot Nothing
            End Get
        End Property

        Public Sub Connect(layer As IDataLayer)
            m_Layer = layer
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, so the session reaches the database only when a command
        ''' first opens the connection. DevExpress connects the session to its data layer here.
        ''' </summary>
        Public Sub Connect()
        End Sub

        Public Sub Disconnect()
            m_Layer = Nothing
            If m_Connection IsNot Nothing Then m_Connection.Dispose()
            m_Connection = Nothing
        End Sub

        Friend Function Open() As SqlConnection
            If m_Connection Is Nothing Then m_Connection = New SqlConnection(ConnectionString)
            If m_Connection.State <> ConnectionState.Open Then m_Connection.Open()
            Return m_Connection
        End Function

        Friend Function Command(sql As String) As SqlCommand
            Return New SqlCommand(sql, Open(), m_Transaction)
        End Function

        Public Function GetClassInfo(t As Type) As XPClassInfo
            Return XPClassInfo.Of(t)
        End Function

        Public Function GetClassInfo(o As Object) As XPClassInfo
            Return XPClassInfo.Of(o.GetType)
        End Function

        Public Function ExecuteNonQuery(sql As String) As Integer
            Using c = Command(sql)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar(sql As String) As Object
            Using c = Command(sql)
                Return c.ExecuteScalar()
            End Using
        End Function

        ''' <summary>Runs the SQL with named parameters (names and values side by side).</summary>
        Public Function ExecuteNonQuery(sql As String, parameterNames As String(), parameterValues As Object()) As Integer
            Using c = Command(sql)
                AddParameters(c, parameterNames, parameterValues)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar(sql As String, parameterNames As String(), parameterValues As Object()) As Object
            Using c = Command(sql)
                AddParameters(c, parameterNames, parameterValues)
                Return c.ExecuteScalar()
            End Using
        End Function

        ''' <summary>Runs the SQL with the positional parameters @p0, @p1...</summary>
        Public Function ExecuteNonQuery(sql As String, parameters As DevExpress.Xpo.DB.QueryParameterCollection) As Integer
            Using c = Command(sql)
                AddParameters(c, parameters.Names, parameters.Values)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar(sql As String, parameters As DevExpress.Xpo.DB.QueryParameterCollection) As Object
            Using c = Command(sql)
                AddParameters(c, parameters.Names, parameters.Values)
                Return c.ExecuteScalar()
            End Using
        End Function

        Private Shared Sub AddParameters(c As SqlCommand, names As String(), values As Object())
            For i = 0 To Math.Min(names.Length, values.Length) - 1
                c.Parameters.AddWithValue(If(names(i).StartsWith("@"), names(i), "@" & names(i)), If(values(i), DBNull.Value))
            Next
        End Sub

        ''' <summary>The objects of a class in the database (what a query over the session ranges over).</summary>
        Public Function Cast(Of T)() As IEnumerable(Of T)
            Return New XPQuery(Of T)(Me)
        End Function

        ''' <summary>
        ''' A query over the session itself ("From m As C In session") ranges over the objects of the class C that its
        ''' range variable names (the conversion it selects them with).
        ''' </summary>
        Public Function [Select](Of TResult)(selector As Func(Of Object, TResult)) As IEnumerable(Of TResult)
            Return New XPQuery(Of TResult)(Me).Select(Function(o) selector(o))
        End Function

        Public ReadOnly Property InTransaction As Boolean
            Get
                Return m_Transaction IsNot Nothing
            End Get
        End Property

        ' The session's connection carries one command at a time: the program saves, deletes and
        ' commits from parallel loops, so these run one after the other (locked on Modified).
        Public Sub BeginTransaction()
            SyncLock Modified
                If m_Transaction Is Nothing Then m_Transaction = Open().BeginTransaction()
            End SyncLock
        End Sub

        Public Sub CommitTransaction()
            SyncLock Modified
                SaveModified()
                If m_Transaction IsNot Nothing Then m_Transaction.Commit()
                m_Transaction = Nothing
            End SyncLock
        End Sub

        Public Sub RollbackTransaction()
            SyncLock Modified
                Modified.Clear()
                If m_Transaction IsNot Nothing Then m_Transaction.Rollback()
                m_Transaction = Nothing
            End SyncLock
        End Sub

        Friend Sub SaveModified()
            SyncLock Modified
                For Each o In Modified.ToArray
                    XPClassInfo.Of(o.GetType).Save(Me, o)
                Next
                Modified.Clear()
            End SyncLock
        End Sub

        Friend Sub MarkModified(o As Object)
            SyncLock Modified
                If Not Modified.Contains(o) Then Modified.Add(o)
            End SyncLock
        End Sub

        Public Sub Save(o As Object)
            SyncLock Modified
                XPClassInfo.Of(o.GetType).Save(Me, o)
                Modified.Remove(o)
            End SyncLock
        End Sub

        Public Sub Delete(o As Object)
            SyncLock Modified
                XPClassInfo.Of(o.GetType).Delete(Me, o)
                Modified.Remove(o)
            End SyncLock
        End Sub

        ''' <summary>Reads the object's row again into it.</summary>
        Public Sub Reload(o As Object)
            XPClassInfo.Of(o.GetType).Reload(Me, o)
            Modified.Remove(o)
        End Sub

        ''' <summary>
        ''' forceAggregatesReload is ignored, and only the object's own row is read again.
        ''' DevExpress can also reload the aggregated objects when it is true.
        ''' </summary>
        Public Sub Reload(o As Object, forceAggregatesReload As Boolean)
            Reload(o)
        End Sub

        Public Function Query(Of T)() As XPQuery(Of T)
            Return New XPQuery(Of T)(Me)
        End Function
    End Class

    ''' <summary>A session whose changes are saved together by CommitChanges.</summary>
    Partial Public Class UnitOfWork
        Inherits Session
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
        Public Sub New(layer As IDataLayer)
            MyBase.New(layer)
        End Sub
        Public Sub CommitChanges()
            If InTransaction Then
                CommitTransaction()
            Else
                SaveModified()
            End If
        End Sub
        Public Sub ReloadChangedObjects()
            For Each o In Modified.ToArray
                Reload(o)
            Next
        End Sub
    End Class

    ''' <summary>A persistent object: belongs to a session; SetPropertyValue marks it modified.</summary>
    Partial Public Class XPLiteObject
        Implements INotifyPropertyChanged
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        Private m_Session As Session
        Friend IsLoading As Boolean

        Public Sub New()
        End Sub
        Public Sub New(session As Session)
            m_Session = session
            ' A new object of a session is saved with its changes; loaded objects are not.
            If session IsNot Nothing AndAlso Not XPClassInfo.Loading Then session.MarkModified(Me)
        End Sub

        Public ReadOnly Property Session As Session
            Get
                Return m_Session
            End Get
        End Property

        Friend Sub SetSession(s As Session)
            m_Session = s
        End Sub

        Public ReadOnly Property ClassInfo As XPClassInfo
            Get
                Return XPClassInfo.Of(Me.GetType)
            End Get
        End Property

        Protected Function SetPropertyValue(Of T)(propertyName As String, ByRef propertyValueHolder As T, newValue As T) As Boolean
            If Object.Equals(propertyValueHolder, newValue) Then Return False
            propertyValueHolder = newValue
            OnChanged(propertyName)
            Return True
        End Function

        Protected Function SetPropertyValue(propertyName As String, ByRef propertyValueHolder As Object, newValue As Object) As Boolean
            Return SetPropertyValue(Of Object)(propertyName, propertyValueHolder, newValue)
        End Function

        Protected Overridable Sub OnChanged(propertyName As String)
            If Not IsLoading AndAlso m_Session IsNot Nothing Then m_Session.MarkModified(Me)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub

        Protected Overridable Sub OnLoaded()
        End Sub

        Friend Sub RaiseLoaded()
            OnLoaded()
        End Sub

        Public Overridable Sub Save()
            If m_Session IsNot Nothing Then m_Session.Save(Me)
        End Sub

        Public Overridable Sub Delete()
            If m_Session IsNot Nothing Then m_Session.Delete(Me)
        End Sub

        Public Sub Reload()
            If m_Session IsNot Nothing Then m_Session.Reload(Me)
        End Sub

        ''' <summary>The value of the PersistentAlias expression of a property.</summary>
        Protected Function EvaluateAlias(propertyName As String) As Object
            Dim p = Me.GetType.GetProperty(propertyName)
            Dim a = If(p Is Nothing, Nothing, CType(Attribute.GetCustomAttribute(p, GetType(PersistentAliasAttribute)), PersistentAliasAttribute))
            If a Is Nothing Then Return Nothing
            Return New DevExpress.Data.Filtering.CriteriaEvaluator(Me).Evaluate(a.AliasExpression)
        End Function
    End Class

    ''' <summary>A collection of persistent objects of a class; objects added are saved with the session.</summary>
    Partial Public Class XPCollection
        Inherits List(Of Object)
        Implements IDisposable
        Private ReadOnly m_Session As Session
        ''' <summary>
        ''' objectType is ignored and the collection starts empty, holding only what is added. The
        ''' DevExpress XPCollection loads the objects of that type from the session.
        ''' </summary>
        Public Sub New(session As Session, objectType As Type)
            m_Session = session
        End Sub
        Public Overloads Sub Add(o As Object)
            MyBase.Add(o)
            If m_Session IsNot Nothing Then m_Session.MarkModified(o)
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>The objects of a class in a session's database (all loaded, then queried as objects).</summary>
    Partial Public Class XPQuery(Of T)
        Implements IEnumerable(Of T)
        Private ReadOnly m_Session As Session
        Public Sub New(session As Session)
            m_Session = session
        End Sub
        ''' <summary>
        ''' Each enumeration loads every row of the table, and any Where or OrderBy then runs in
        ''' memory over the objects. DevExpress translates the LINQ query into SQL instead.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return XPClassInfo.Of(GetType(T)).Load(m_Session, Nothing).Cast(Of T).GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>The objects of a class for a grid, loaded with the fixed filter (a SQL condition).</summary>
    Partial Public Class XPServerCollectionSource
        Inherits Component
        Implements IListSource, System.ComponentModel.ISupportInitialize
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Private m_FixedFilter As DevExpress.Data.Filtering.CriteriaOperator
        Private m_List As IList

        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub New(session As Session, classInfo As XPClassInfo)
            Me.Session = session
            Me.ObjectClassInfo = classInfo
        End Sub
        Public Sub New(session As Session, objectType As Type)
            Me.New(session, XPClassInfo.Of(objectType))
        End Sub

        Public Property Session As Session
        Public Property ObjectClassInfo As XPClassInfo
        Public Property AllowEdit As Boolean

        Public WriteOnly Property FixedFilterString As String
            Set(value As String)
                FixedFilterCriteria = DevExpress.Data.Filtering.CriteriaOperator.Parse(If(value, ""))
            End Set
        End Property

        Public Property FixedFilterCriteria As DevExpress.Data.Filtering.CriteriaOperator
            Get
                Return m_FixedFilter
            End Get
            Set(value As DevExpress.Data.Filtering.CriteriaOperator)
                m_FixedFilter = value
                If m_List IsNot Nothing Then Reload()
            End Set
        End Property

        ''' <summary>Reads the objects again into the same list, which tells the bound grid (a reset).</summary>
        Public Sub Reload()
            If m_List Is Nothing Then Exit Sub
            Dim prop = m_List.GetType.GetProperty("RaiseListChangedEvents")
            If prop IsNot Nothing Then prop.SetValue(m_List, False, Nothing)
            m_List.Clear()
            If ObjectClassInfo IsNot Nothing AndAlso Session IsNot Nothing Then
                For Each o In ObjectClassInfo.Load(Session, m_FixedFilter)
                    m_List.Add(o)
                Next
            End If
            If prop IsNot Nothing Then prop.SetValue(m_List, True, Nothing)
            Dim reset = m_List.GetType.GetMethod("ResetBindings")
            If reset IsNot Nothing Then reset.Invoke(m_List, Nothing)
        End Sub

        Public ReadOnly Property ContainsListCollection As Boolean Implements IListSource.ContainsListCollection
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The whole filtered table is loaded at once into a BindingList of the class type, and
        ''' AllowEdit is stored but never read. The DevExpress server-mode source fetches only the
        ''' rows the grid needs, with sorting and filtering done by the server.
        ''' </summary>
        Public Function GetList() As IList Implements IListSource.GetList
            If m_List Is Nothing Then
                Dim t = If(ObjectClassInfo Is Nothing, GetType(Object), ObjectClassInfo.ClassType)
                m_List = CType(Activator.CreateInstance(GetType(BindingList(Of )).MakeGenericType(t)), IList)
                If ObjectClassInfo IsNot Nothing AndAlso Session IsNot Nothing Then
                    For Each o In ObjectClassInfo.Load(Session, m_FixedFilter)
                        m_List.Add(o)
                    Next
                End If
            End If
            Return m_List
        End Function
    End Class

End Namespace

Namespace DevExpress.Xpo.Metadata

    ''' <summary>A persistent member: the field or property and the column it maps to.</summary>
    Partial Public Class XPMemberInfo
        Friend Sub New(member As MemberInfo, column As String, isKey As Boolean, autoKey As Boolean)
            Me.Member = member
            Me.MappingField = column
            Me.IsKey = isKey
            Me.IsAutoGenerate = autoKey
        End Sub
        Public ReadOnly Property Member As MemberInfo
        Public ReadOnly Property MappingField As String
        Public ReadOnly Property IsKey As Boolean
        Public ReadOnly Property IsAutoGenerate As Boolean
        Public ReadOnly Property Name As String
            Get
                Return Member.Name
            End Get
        End Property
        Public ReadOnly Property MemberType As Type
            Get
                Return If(TypeOf Member Is FieldInfo, DirectCast(Member, FieldInfo).FieldType, DirectCast(Member, PropertyInfo).PropertyType)
            End Get
        End Property
        Public Function GetValue(o As Object) As Object
            If TypeOf Member Is FieldInfo Then Return DirectCast(Member, FieldInfo).GetValue(o)
            Return DirectCast(Member, PropertyInfo).GetValue(o, Nothing)
        End Function
        Public Sub SetValue(o As Object, v As Object)
            Dim t = MemberType
            If v Is DBNull.Value OrElse v Is Nothing Then
                v = If(t.IsValueType, Activator.CreateInstance(t), Nothing)
            ElseIf t.IsEnum Then
                v = [Enum].ToObject(t, v)
            ElseIf Not t.IsInstanceOfType(v) Then
                v = Convert.ChangeType(v, If(Nullable.GetUnderlyingType(t), t), Globalization.CultureInfo.InvariantCulture)
            End If
            If TypeOf Member Is FieldInfo Then
                DirectCast(Member, FieldInfo).SetValue(o, v)
            Else
                DirectCast(Member, PropertyInfo).SetValue(o, v, Nothing)
            End If
        End Sub
    End Class

    ''' <summary>The mapping of a persistent class to its table.</summary>
    Partial Public Class XPClassInfo
        Private Shared ReadOnly s_Cache As New Dictionary(Of Type, XPClassInfo)
        Public ReadOnly Property ClassType As Type
        Public ReadOnly Property TableName As String
        Private m_Members As List(Of XPMemberInfo)

        Private Sub New(t As Type)
            ClassType = t
            Dim pa = t.GetCustomAttributes(GetType(PersistentAttribute), True).Cast(Of PersistentAttribute).FirstOrDefault
            TableName = If(pa IsNot Nothing AndAlso pa.MapTo IsNot Nothing, pa.MapTo, t.Name)
        End Sub

        Public Shared Function [Of](t As Type) As XPClassInfo
            SyncLock s_Cache
                Dim ci As XPClassInfo = Nothing
                If Not s_Cache.TryGetValue(t, ci) Then
                    ci = New XPClassInfo(t)
                    s_Cache(t) = ci
                End If
                Return ci
            End SyncLock
        End Function

        Private Shared Function Storable(t As Type) As Boolean
            t = If(Nullable.GetUnderlyingType(t), t)
            Return t.IsPrimitive OrElse t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Date) OrElse t Is GetType(Decimal) OrElse t Is GetType(Byte()) OrElse t Is GetType(Guid)
        End Function

        ''' <summary>The members whose column the table has: fields first, then read/write properties of other columns.</summary>
        Public Function PersistentMembers(s As Session) As List(Of XPMemberInfo)
            If m_Members IsNot Nothing Then Return m_Members
            Dim cols As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Using c = s.Command("SELECT TOP 0 * FROM [" & TableName & "]")
                Using r = c.ExecuteReader()
                    For i = 0 To r.FieldCount - 1
                        cols.Add(r.GetName(i))
                    Next
                End Using
            End Using
            Dim list As New List(Of XPMemberInfo)
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim t = ClassType
            While t IsNot Nothing AndAlso t IsNot GetType(DevExpress.Xpo.XPLiteObject) AndAlso t IsNot GetType(Object)
                For Each f In t.GetFields(flags Or BindingFlags.DeclaredOnly)
                    If f.IsDefined(GetType(NonPersistentAttribute), True) OrElse Not Storable(f.FieldType) Then Continue For
                    Dim pa = CType(Attribute.GetCustomAttribute(f, GetType(PersistentAttribute)), PersistentAttribute)
                    If Not f.IsPublic AndAlso pa Is Nothing Then Continue For
                    Dim col = If(pa IsNot Nothing AndAlso pa.MapTo IsNot Nothing, pa.MapTo, f.Name)
                    If Not cols.Contains(col) OrElse used.Contains(col) Then Continue For
                    Dim ka = CType(Attribute.GetCustomAttribute(f, GetType(KeyAttribute)), KeyAttribute)
                    used.Add(col)
                    list.Add(New XPMemberInfo(f, col, ka IsNot Nothing, ka IsNot Nothing AndAlso ka.AutoGenerate))
                Next
                t = t.BaseType
            End While
            For Each p In ClassType.GetProperties(BindingFlags.Instance Or BindingFlags.Public)
                If p.GetIndexParameters.Length > 0 OrElse Not p.CanRead OrElse Not Storable(p.PropertyType) Then Continue For
                If p.IsDefined(GetType(NonPersistentAttribute), True) OrElse p.IsDefined(GetType(PersistentAliasAttribute), True) Then Continue For
                Dim pa = CType(Attribute.GetCustomAttribute(p, GetType(PersistentAttribute)), PersistentAttribute)
                If Not p.CanWrite AndAlso pa Is Nothing Then Continue For
                Dim col = If(pa IsNot Nothing AndAlso pa.MapTo IsNot Nothing, pa.MapTo, p.Name)
                If Not cols.Contains(col) OrElse used.Contains(col) Then Continue For
                Dim ka = CType(Attribute.GetCustomAttribute(p, GetType(KeyAttribute)), KeyAttribute)
                used.Add(col)
                list.Add(New XPMemberInfo(p, col, ka IsNot Nothing, ka IsNot Nothing AndAlso ka.AutoGenerate))
            Next
            m_Members = list
            Return list
        End Function

        Private Function KeyMember(s As Session) As XPMemberInfo
            Return PersistentMembers(s).FirstOrDefault(Function(m) m.IsKey)
        End Function

        <ThreadStatic> Friend Shared Loading As Boolean

        Public Function CreateObject(s As Session) As Object
            Dim ctor = ClassType.GetConstructors().FirstOrDefault(Function(c) c.GetParameters.Length = 1 AndAlso c.GetParameters(0).ParameterType.IsAssignableFrom(s.GetType))
            Dim o As Object
            Loading = True
            Try
                o = If(ctor IsNot Nothing, ctor.Invoke(New Object() {s}), Activator.CreateInstance(ClassType))
            Finally
                Loading = False
            End Try
            Dim lo = TryCast(o, DevExpress.Xpo.XPLiteObject)
            If lo IsNot Nothing AndAlso lo.Session Is Nothing Then lo.SetSession(s)
            Return o
        End Function

        ''' <summary>The objects of the rows matching the condition (SQL), in the given order.</summary>
        Public Function Load(s As Session, criteria As DevExpress.Data.Filtering.CriteriaOperator) As List(Of Object)
            Dim members = PersistentMembers(s)
            Dim result As New List(Of Object)
            Dim condition = DevExpress.Data.Filtering.CriteriaOperator.ToSql(criteria)
            ' A criteria names members: one stored under another column name is read from that column (outside quoted values).
            For Each m In members.Where(Function(x) Not x.Name.Equals(x.MappingField, StringComparison.OrdinalIgnoreCase))
                Dim parts = condition.Split("'"c)
                For i = 0 To parts.Length - 1 Step 2
                    parts(i) = System.Text.RegularExpressions.Regex.Replace(parts(i), "(?<![\w\[@])" & System.Text.RegularExpressions.Regex.Escape(m.Name) & "(?![\w\]])", "[" & m.MappingField & "]")
                Next
                condition = String.Join("'", parts)
            Next
            Dim rows As New DataTable
            Using c = s.Command("SELECT * FROM [" & TableName & "]" & If(String.IsNullOrWhiteSpace(condition), "", " WHERE " & condition))
                For i = 0 To If(criteria Is Nothing, 0, criteria.Values.Count) - 1
                    c.Parameters.AddWithValue("@c" & i, If(criteria.Values(i), DBNull.Value))
                Next
                Using a As New SqlDataAdapter(c)
                    a.Fill(rows)
                End Using
            End Using
            For Each r As DataRow In rows.Rows
                Dim o = CreateObject(s)
                Fill(o, r, members)
                result.Add(o)
            Next
            Return result
        End Function

        Private Sub Fill(o As Object, r As DataRow, members As List(Of XPMemberInfo))
            Dim lo = TryCast(o, DevExpress.Xpo.XPLiteObject)
            If lo IsNot Nothing Then lo.IsLoading = True
            Try
                For Each m In members
                    If r.Table.Columns.Contains(m.MappingField) Then m.SetValue(o, r(m.MappingField))
                Next
            Finally
                If lo IsNot Nothing Then lo.IsLoading = False
            End Try
            If lo IsNot Nothing Then lo.RaiseLoaded()
        End Sub

        Friend Sub Reload(s As Session, o As Object)
            Dim k = KeyMember(s)
            If k Is Nothing Then Exit Sub
            Dim rows As New DataTable
            Using c = s.Command("SELECT * FROM [" & TableName & "] WHERE [" & k.MappingField & "] = @k")
                c.Parameters.AddWithValue("@k", k.GetValue(o))
                Using a As New SqlDataAdapter(c)
                    a.Fill(rows)
                End Using
            End Using
            If rows.Rows.Count > 0 Then Fill(o, rows.Rows(0), PersistentMembers(s))
        End Sub

        ''' <summary>Inserts the object (when its generated key is still unset) or updates its row.</summary>
        Friend Sub Save(s As Session, o As Object)
            Dim members = PersistentMembers(s)
            Dim k = members.FirstOrDefault(Function(m) m.IsKey)
            Dim keyValue = If(k Is Nothing, Nothing, k.GetValue(o))
            Dim isNew = k IsNot Nothing AndAlso k.IsAutoGenerate AndAlso (keyValue Is Nothing OrElse Convert.ToInt64(keyValue) <= 0)
            Using c = s.Command("")
                Dim data = members.Where(Function(m) Not (m.IsKey AndAlso m.IsAutoGenerate)).ToList
                For i = 0 To data.Count - 1
                    Dim v = data(i).GetValue(o)
                    If TypeOf v Is [Enum] Then v = Convert.ToInt32(v)
                    If TypeOf v Is Date AndAlso CDate(v) = Date.MinValue Then v = Nothing
                    c.Parameters.AddWithValue("@p" & i, If(v, DBNull.Value))
                Next
                If isNew Then
                    c.CommandText = "INSERT INTO [" & TableName & "] (" & String.Join(", ", data.Select(Function(m) "[" & m.MappingField & "]")) & ") VALUES (" &
                                    String.Join(", ", data.Select(Function(m, i) "@p" & i)) & "); SELECT SCOPE_IDENTITY()"
                    Dim id = c.ExecuteScalar()
                    If id IsNot Nothing AndAlso id IsNot DBNull.Value Then k.SetValue(o, id)
                Else
                    If k Is Nothing Then Exit Sub
                    c.Parameters.AddWithValue("@k", keyValue)
                    c.CommandText = "UPDATE [" & TableName & "] SET " & String.Join(", ", data.Where(Function(m) Not m.IsKey).Select(Function(m) "[" & m.MappingField & "] = @p" & data.IndexOf(m))) &
                                    " WHERE [" & k.MappingField & "] = @k"
                    c.ExecuteNonQuery()
                End If
            End Using
        End Sub

        Friend Sub Delete(s As Session, o As Object)
            Dim k = KeyMember(s)
            If k Is Nothing Then Exit Sub
            Using c = s.Command("DELETE FROM [" & TableName & "] WHERE [" & k.MappingField & "] = @k")
                c.Parameters.AddWithValue("@k", k.GetValue(o))
                c.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data.Filtering

    Partial Public Class OperandValue
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
    End Class

    ''' <summary>Criteria text as SQL conditions: Contains/StartsWith/EndsWith become LIKE tests.</summary>
    Public NotInheritable Class CriteriaToWhereClauseHelper
        Private Sub New()
        End Sub
        Public Shared Function GetMsSqlWhere(criteria As CriteriaOperator) As String
            Dim t = CriteriaOperator.ToSql(criteria)
            t = System.Text.RegularExpressions.Regex.Replace(t, "Contains\(\s*(\[?\w+\]?)\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2%'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            t = System.Text.RegularExpressions.Regex.Replace(t, "StartsWith\(\s*(\[?\w+\]?)\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '$2%'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            t = System.Text.RegularExpressions.Regex.Replace(t, "EndsWith\(\s*(\[?\w+\]?)\s*,\s*'((?:[^']|'')*)'\s*\)", "$1 LIKE '%$2'", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            t = t.Replace("==", "=").Replace("!=", "<>").Replace("&&", " AND ").Replace("||", " OR ")
            Return t
        End Function
        ''' <summary>The condition as a DataTable filter expression.</summary>
        Public Shared Function GetDataSetWhere(criteria As CriteriaOperator) As String
            Return GetMsSqlWhere(criteria)
        End Function
    End Class

    ''' <summary>
    ''' Evaluates an alias expression on an object: iif(), Trim(), Len(), Upper(), Lower(), Concat(), "is null",
    ''' "is not null", comparisons, AND, OR, NOT, +, literals and the object's members.
    ''' </summary>
    Public Class CriteriaEvaluator
        Private ReadOnly m_Target As Object
        Private m_Tokens As List(Of String)
        Private m_Pos As Integer

        Public Sub New(target As Object)
            m_Target = target
        End Sub

        Public Function Evaluate(expression As String) As Object
            m_Tokens = Tokenize(expression)
            m_Pos = 0
            Return ParseOr()
        End Function

        Private Shared Function Tokenize(s As String) As List(Of String)
            Dim r As New List(Of String)
            Dim i = 0
            While i < s.Length
                Dim c = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c Then
                    Dim j = i + 1
                    Dim sb As New System.Text.StringBuilder("'")
                    While j < s.Length
                        If s(j) = "'"c Then
                            If j + 1 < s.Length AndAlso s(j + 1) = "'"c Then
                                sb.Append("'")
                                j += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(s(j))
                        j += 1
                    End While
                    r.Add(sb.ToString)
                    i = j + 1
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "["c OrElse c = "."c Then
                    Dim j = i
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "["c OrElse s(j) = "]"c OrElse s(j) = "."c)
                        j += 1
                    End While
                    r.Add(s.Substring(i, j - i).Trim("["c, "]"c))
                    i = j
                ElseIf i + 1 < s.Length AndAlso (s.Substring(i, 2) = "<>" OrElse s.Substring(i, 2) = "<=" OrElse s.Substring(i, 2) = ">=" OrElse s.Substring(i, 2) = "==" OrElse s.Substring(i, 2) = "!=") Then
                    r.Add(s.Substring(i, 2))
                    i += 2
                Else
                    r.Add(c.ToString)
                    i += 1
                End If
            End While
            Return r
        End Function

        Private Function Peek() As String
            Return If(m_Pos < m_Tokens.Count, m_Tokens(m_Pos), "")
        End Function

        Private Function NextToken() As String
            Dim t = Peek()
            m_Pos += 1
            Return t
        End Function

        Private Function IsWord(t As String, w As String) As Boolean
            Return String.Equals(t, w, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function ParseOr() As Object
            Dim l = ParseAnd()
            While IsWord(Peek(), "OR") OrElse Peek() = "||"
                NextToken()
                Dim r = ParseAnd()
                l = Truth(l) OrElse Truth(r)
            End While
            Return l
        End Function

        Private Function ParseAnd() As Object
            Dim l = ParseNot()
            While IsWord(Peek(), "AND") OrElse Peek() = "&&"
                NextToken()
                Dim r = ParseNot()
                l = Truth(l) AndAlso Truth(r)
            End While
            Return l
        End Function

        Private Function ParseNot() As Object
            If IsWord(Peek(), "NOT") OrElse Peek() = "!" Then
                NextToken()
                Return Not Truth(ParseNot())
            End If
            Return ParseComparison()
        End Function

        Private Function ParseComparison() As Object
            Dim l = ParseAdd()
            If IsWord(Peek(), "is") Then
                NextToken()
                Dim negate = False
                If IsWord(Peek(), "not") Then
                    NextToken()
                    negate = True
                End If
                NextToken() ' null
                Dim isNull = l Is Nothing OrElse l Is DBNull.Value
                Return If(negate, Not isNull, isNull)
            End If
            Dim op = Peek()
            If op = "=" OrElse op = "==" OrElse op = "<>" OrElse op = "!=" OrElse op = "<" OrElse op = ">" OrElse op = "<=" OrElse op = ">=" Then
                NextToken()
                Dim r = ParseAdd()
                Dim c = Compare(l, r)
                Select Case op
                    Case "=", "==" : Return c = 0
                    Case "<>", "!=" : Return c <> 0
                    Case "<" : Return c < 0
                    Case ">" : Return c > 0
                    Case "<=" : Return c <= 0
                    Case Else : Return c >= 0
                End Select
            End If
            Return l
        End Function

        Private Function ParseAdd() As Object
            Dim l = ParsePrimary()
            While Peek() = "+"
                NextToken()
                Dim r = ParsePrimary()
                If TypeOf l Is String OrElse TypeOf r Is String Then
                    l = Convert.ToString(l) & Convert.ToString(r)
                Else
                    l = Convert.ToDecimal(l) + Convert.ToDecimal(r)
                End If
            End While
            Return l
        End Function

        Private Function ParsePrimary() As Object
            Dim t = NextToken()
            If t = "(" Then
                Dim v = ParseOr()
                NextToken()
                Return v
            End If
            If t.StartsWith("'") Then Return t.Substring(1)
            If IsWord(t, "null") Then Return Nothing
            If IsWord(t, "true") Then Return True
            If IsWord(t, "false") Then Return False
            Dim n As Decimal
            If Decimal.TryParse(t, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, n) Then Return n
            If Peek() = "(" Then
                NextToken()
                Dim args As New List(Of Object)
                If Peek() <> ")" Then
                    args.Add(ParseOr())
                    While Peek() = ","
                        NextToken()
                        args.Add(ParseOr())
                    End While
                End If
                NextToken()
                Return CallFunction(t, args)
            End If
            Return Member(t)
        End Function

        Private Function CallFunction(name As String, args As List(Of Object)) As Object
            Select Case name.ToLowerInvariant
                Case "iif"
                    For i = 0 To args.Count - 2 Step 2
                        If Truth(args(i)) Then Return args(i + 1)
                    Next
                    Return args(args.Count - 1)
                Case "trim" : Return If(args(0) Is Nothing OrElse args(0) Is DBNull.Value, Nothing, Convert.ToString(args(0)).Trim)
                Case "len" : Return If(args(0) Is Nothing OrElse args(0) Is DBNull.Value, 0, Convert.ToString(args(0)).Length)
                Case "upper" : Return If(args(0) Is Nothing, Nothing, Convert.ToString(args(0)).ToUpperInvariant)
                Case "lower" : Return If(args(0) Is Nothing, Nothing, Convert.ToString(args(0)).ToLowerInvariant)
                Case "concat" : Return String.Concat(args.Select(Function(a) Convert.ToString(a)))
                Case "isnull"
                    If args.Count = 1 Then Return args(0) Is Nothing OrElse args(0) Is DBNull.Value
                    Return If(args(0) Is Nothing OrElse args(0) Is DBNull.Value, args(1), args(0))
                Case "isnullorempty" : Return args(0) Is Nothing OrElse args(0) Is DBNull.Value OrElse Convert.ToString(args(0)) = ""
                Case Else : Throw New NotSupportedException("Criteria function " & name)
            End Select
        End Function

        Private Function Member(name As String) As Object
            Dim t = m_Target.GetType
            Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.IgnoreCase
            Dim p = t.GetProperty(name, flags)
            If p IsNot Nothing AndAlso p.GetIndexParameters.Length = 0 AndAlso Attribute.GetCustomAttribute(p, GetType(DevExpress.Xpo.PersistentAliasAttribute)) Is Nothing Then Return p.GetValue(m_Target, Nothing)
            While t IsNot Nothing
                Dim f = t.GetField(name, flags Or Reflection.BindingFlags.DeclaredOnly)
                If f IsNot Nothing Then Return f.GetValue(m_Target)
                ' A private field mapped to the column of that name.
                For Each pf In t.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.DeclaredOnly)
                    Dim pa = CType(Attribute.GetCustomAttribute(pf, GetType(DevExpress.Xpo.PersistentAttribute)), DevExpress.Xpo.PersistentAttribute)
                    If pa IsNot Nothing AndAlso String.Equals(pa.MapTo, name, StringComparison.OrdinalIgnoreCase) Then Return pf.GetValue(m_Target)
                Next
                t = t.BaseType
            End While
            Throw New MissingMemberException(m_Target.GetType.Name, name)
        End Function

        Private Shared Function Truth(v As Object) As Boolean
            If v Is Nothing OrElse v Is DBNull.Value Then Return False
            If TypeOf v Is Boolean Then Return CBool(v)
            Return Convert.ToDecimal(v) <> 0
        End Function

        Private Shared Function Compare(a As Object, b As Object) As Integer
            If (a Is Nothing OrElse a Is DBNull.Value) AndAlso (b Is Nothing OrElse b Is DBNull.Value) Then Return 0
            If a Is Nothing OrElse a Is DBNull.Value Then Return -1
            If b Is Nothing OrElse b Is DBNull.Value Then Return 1
            If TypeOf a Is String OrElse TypeOf b Is String Then Return String.Compare(Convert.ToString(a), Convert.ToString(b), StringComparison.OrdinalIgnoreCase)
            If TypeOf a Is Date OrElse TypeOf b Is Date Then Return Date.Compare(Convert.ToDateTime(a), Convert.ToDateTime(b))
            If TypeOf a Is Boolean OrElse TypeOf b Is Boolean Then Return Truth(a).CompareTo(Truth(b))
            Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
        End Function
    End Class

End Namespace
