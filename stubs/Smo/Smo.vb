' Stand-in for Microsoft.SqlServer.Management.Smo (SQL Server Management Objects, whose served package needs a
' native Windows SNI): a server reached by its connection context's connection string; a database's tables are
' read from INFORMATION_SCHEMA.TABLES through System.Data.SqlClient.
Imports System.Data.SqlClient

Namespace Microsoft.SqlServer.Management.Common
    Public Class ServerConnection
        Public Property ConnectionString As String = ""
        ''' <summary>
        ''' This does nothing here, because each lookup opens and closes its own connection, whereas
        ''' SMO's Disconnect closes the connection it holds.
        ''' </summary>
        Public Sub Disconnect()
        End Sub
        Friend Function Open(database As String) As SqlConnection
            Dim b As New SqlConnectionStringBuilder(ConnectionString)
            If database <> "" Then b.InitialCatalog = database
            Dim c As New SqlConnection(b.ConnectionString)
            c.Open()
            Return c
        End Function
    End Class
End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    Public Class Server
        ''' <summary>
        ''' The connection string stays empty here, whereas SMO's parameterless Server targets the
        ''' local default instance.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            ConnectionContext.ConnectionString = "Data Source=" & name & ";Integrated Security=True"
        End Sub
        Public ReadOnly Property ConnectionContext As New Microsoft.SqlServer.Management.Common.ServerConnection
        Public ReadOnly Property Databases As DatabaseCollection
            Get
                Return New DatabaseCollection(Me)
            End Get
        End Property
    End Class

    Public Class DatabaseCollection
        Private ReadOnly m_Server As Server
        Friend Sub New(server As Server)
            m_Server = server
        End Sub
        ''' <summary>The database of that name; Nothing when the server has none.</summary>
        Default Public ReadOnly Property Item(name As String) As Database
            Get
                Using c = m_Server.ConnectionContext.Open("")
                    Using cmd As New SqlCommand("SELECT COUNT(*) FROM sys.databases WHERE name = @n", c)
                        cmd.Parameters.AddWithValue("@n", name)
                        Try
                            If CInt(cmd.ExecuteScalar()) = 0 Then Return Nothing
                        Catch ex As SqlException
                            ' A server that lists no databases: the catalog of the connection stands for it.
                        End Try
                    End Using
                End Using
                Return New Database(m_Server, name)
            End Get
        End Property
    End Class

    Public Class Database
        Friend Sub New(server As Server, name As String)
            Me.Parent = server
            Me.Name = name
        End Sub
        Public ReadOnly Property Parent As Server
        Public ReadOnly Property Name As String
        Public ReadOnly Property Tables As TableCollection
            Get
                Return New TableCollection(Me)
            End Get
        End Property
    End Class

    Public Class TableCollection
        Private ReadOnly m_Database As Database
        Friend Sub New(database As Database)
            m_Database = database
        End Sub
        ''' <summary>The table of that name; Nothing when the database has none.</summary>
        Default Public ReadOnly Property Item(name As String) As Table
            Get
                Using c = m_Database.Parent.ConnectionContext.Open(m_Database.Name)
                    ' This matches on the table name alone, across every schema, whereas SMO's
                    ' Tables indexer looks only in the default schema.
                    Using cmd As New SqlCommand("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @n", c)
                        cmd.Parameters.AddWithValue("@n", name)
                        If CInt(cmd.ExecuteScalar()) = 0 Then Return Nothing
                    End Using
                End Using
                Return New Table(m_Database, name)
            End Get
        End Property
    End Class

    Public Class Table
        Friend Sub New(database As Database, name As String)
            Me.Parent = database
            Me.Name = name
        End Sub
        Public ReadOnly Property Parent As Database
        Public ReadOnly Property Name As String
    End Class

End Namespace
