' Table adapters that the code uses and that the pieces do not hold: CONTACT and CONTACT_CATEGORIES
' (Dst_Contacts), SYNCHRO_GMAIL (Dst_Synchro_Gmail), SYNCHRO_GMAIL_CALENDAR (FillBy Compte, IdRDV,
' Calendrier) and RENDEZVOUS_CATEGORIES (Dst_RDV). Each reads the ERP database named by the setting
' Valnenia3ConnectionString and writes a table back through INSERT (with the identity read back, as
' the other adapters do), UPDATE and DELETE commands built from the table's columns.
Imports System.Data.SqlClient

''' <summary>
''' Base of every adapter below: a subclass gives only the table name and its integer identity key,
''' and the SQL commands are built from the DataTable's own columns the first time a table is passed
''' in.
''' </summary>
Public MustInherit Class AdaptateurTable
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Concatenated as is into every SQL text, so it must be a plain table name.
    ''' </summary>
    Private ReadOnly mTable As String
    ''' <summary>
    ''' The key column is left out of the INSERT and SET lists and is the only column in the UPDATE
    ''' and DELETE WHERE clauses.
    ''' </summary>
    Private ReadOnly mCle As String
    Private mAdapter As SqlDataAdapter
    Private mConnection As SqlConnection

    Protected Sub New(ByVal table As String, ByVal cle As String)
        mTable = table
        mCle = cle
        ' True by default, so each Fill replaces the table's rows instead of adding to them.
        ClearBeforeFill = True
    End Sub

    Public Property ClearBeforeFill As Boolean

    Friend Property Connection() As SqlConnection
        Get
            ' Created on first use from the setting; nothing here opens it, which leaves that to
            ' SqlDataAdapter's Fill and Update.
            If mConnection Is Nothing Then mConnection = New SqlConnection(Global.Synchronisation_Gmail.My.MySettings.Default.Valnenia3ConnectionString)
            Return mConnection
        End Get
        Set(ByVal value As SqlConnection)
            mConnection = value
            ' Dropping the cached adapter makes the next Remplir or Enregistrer rebuild its
            ' commands on the new connection, since the old commands keep the old one.
            mAdapter = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Only these six types are mapped; any other type, String included, is sent as NVarChar.
    ''' </summary>
    Private Shared Function TypeSql(ByVal t As Type) As SqlDbType
        If t Is GetType(Integer) Then Return SqlDbType.Int
        If t Is GetType(Short) Then Return SqlDbType.SmallInt
        If t Is GetType(Boolean) Then Return SqlDbType.Bit
        If t Is GetType(Date) Then Return SqlDbType.DateTime
        If t Is GetType(Decimal) Then Return SqlDbType.Decimal
        If t Is GetType(Byte()) Then Return SqlDbType.VarBinary
        Return SqlDbType.NVarChar
    End Function

    Private Function Commande(ByVal texte As String, ByVal colonnes As IEnumerable(Of DataColumn), ByVal version As DataRowVersion) As SqlCommand
        Dim cmd As New SqlCommand(texte, Connection)
        For Each c As DataColumn In colonnes
            Dim nom As String = If(version = DataRowVersion.Original, "@Original_", "@") & c.ColumnName
            cmd.Parameters.Add(New SqlParameter(nom, TypeSql(c.DataType), 0, ParameterDirection.Input, 0, 0, c.ColumnName, version, False, Nothing, "", "", ""))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Cached after the first call, so every later call on this instance reuses the commands built
    ''' from the first table's columns.
    ''' </summary>
    Private Function Adapter(ByVal table As DataTable) As SqlDataAdapter
        If mAdapter IsNot Nothing Then Return mAdapter
        Dim toutes As List(Of DataColumn) = table.Columns.Cast(Of DataColumn)().ToList()
        Dim valeurs As List(Of DataColumn) = toutes.Where(Function(c) c.ColumnName <> mCle).ToList()
        Dim liste As String = String.Join(", ", toutes.Select(Function(c) c.ColumnName))
        ' The key column must exist in the table, as the DELETE command is built from it.
        Dim cle As DataColumn = table.Columns(mCle)
        mAdapter = New SqlDataAdapter()
        ' For CONTACT with columns IdContact and Nom this gives "INSERT INTO [dbo].[CONTACT]
        ' ([Nom]) VALUES (@Nom); SELECT IdContact, Nom FROM CONTACT WHERE (IdContact =
        ' SCOPE_IDENTITY())"; the returned row is read back into the DataRow, which puts the new
        ' identity into its key column.
        mAdapter.InsertCommand = Commande("INSERT INTO [dbo].[" & mTable & "] (" & String.Join(", ", valeurs.Select(Function(c) "[" & c.ColumnName & "]")) & ") VALUES (" &
            String.Join(", ", valeurs.Select(Function(c) "@" & c.ColumnName)) & ");" & vbCrLf & "SELECT " & liste & " FROM " & mTable & " WHERE (" & mCle & " = SCOPE_IDENTITY())", valeurs, DataRowVersion.Current)
        mAdapter.UpdateCommand = Commande("UPDATE [dbo].[" & mTable & "] SET " & String.Join(", ", valeurs.Select(Function(c) "[" & c.ColumnName & "] = @" & c.ColumnName)) &
            " WHERE ([" & mCle & "] = @Original_" & mCle & ")", valeurs, DataRowVersion.Current)
        ' Added separately because valeurs excludes the key; it is typed Int, so the key is taken
        ' as an integer.
        mAdapter.UpdateCommand.Parameters.Add(New SqlParameter("@Original_" & mCle, SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, mCle, DataRowVersion.Original, False, Nothing, "", "", ""))
        mAdapter.DeleteCommand = Commande("DELETE FROM [dbo].[" & mTable & "] WHERE ([" & mCle & "] = @Original_" & mCle & ")", {cle}, DataRowVersion.Original)
        Return mAdapter
    End Function

    ''' <summary>Fills the table with the rows that the WHERE clause (or none) selects.</summary>
    Protected Function Remplir(ByVal table As DataTable, ByVal where As String, ByVal ParamArray parametres() As SqlParameter) As Integer
        ' The adapter is built (or reused) before the SELECT, so reading a table also prepares the
        ' commands for a later Enregistrer.
        Dim a As SqlDataAdapter = Adapter(table)
        ' where is appended directly after the table name, so it must start with a space, as "
        ' WHERE (...)" in FillBy; "" selects all rows.
        a.SelectCommand = New SqlCommand("SELECT " & String.Join(", ", table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)) & " FROM dbo." & mTable & where, Connection)
        a.SelectCommand.Parameters.AddRange(parametres)
        If ClearBeforeFill Then table.Clear()
        ' Returns the number of rows Fill added.
        Return a.Fill(table)
    End Function

    Protected Function Enregistrer(ByVal table As DataTable) As Integer
        ' Update sends each changed row through the INSERT, UPDATE or DELETE command according to
        ' its RowState and returns the number of rows affected.
        Return Adapter(table).Update(table)
    End Function
End Class

Namespace Dst_ContactsTableAdapters

    Public Class CONTACTTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("CONTACT", "IdContact")
        End Sub
        Public Overridable Function Fill(ByVal dataTable As Dst_Contacts.CONTACTDataTable) As Integer
            Return Remplir(dataTable, "")
        End Function
        Public Overridable Function Update(ByVal dataTable As Dst_Contacts.CONTACTDataTable) As Integer
            Return Enregistrer(dataTable)
        End Function
    End Class

    Public Class CONTACT_CATEGORIESTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("CONTACT_CATEGORIES", "Id")
        End Sub
        Public Overridable Function Fill(ByVal dataTable As Dst_Contacts.CONTACT_CATEGORIESDataTable) As Integer
            Return Remplir(dataTable, "")
        End Function
        Public Overridable Function Update(ByVal dataTable As Dst_Contacts.CONTACT_CATEGORIESDataTable) As Integer
            Return Enregistrer(dataTable)
        End Function
    End Class

End Namespace

Namespace Dst_Synchro_GmailTableAdapters

    Public Class SYNCHRO_GMAILTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("SYNCHRO_GMAIL", "IdSynchro")
        End Sub
        Public Overridable Function Fill(ByVal dataTable As Dst_Synchro_Gmail.SYNCHRO_GMAILDataTable) As Integer
            Return Remplir(dataTable, "")
        End Function
        Public Overridable Function Update(ByVal dataTable As Dst_Synchro_Gmail.SYNCHRO_GMAILDataTable) As Integer
            Return Enregistrer(dataTable)
        End Function
    End Class

End Namespace

Namespace SYNCHRO_GMAIL_CALENDARTableAdapters

    Public Class SYNCHRO_GMAIL_CALENDARTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("SYNCHRO_GMAIL_CALENDAR", "Id")
        End Sub
        ''' <summary>
        ''' Matches the three columns together: Compte "a", IdRDV 5, Calendrier "b" loads only the
        ''' rows holding all three values.
        ''' </summary>
        Public Overridable Function FillBy(ByVal dataTable As SYNCHRO_GMAIL_CALENDAR.SYNCHRO_GMAIL_CALENDARDataTable, ByVal Compte As String, ByVal IdRDV As Integer, ByVal Calendrier As String) As Integer
            Return Remplir(dataTable, " WHERE (Compte = @Compte) AND (IdRDV = @IdRDV) AND (Calendrier = @Calendrier)",
                           New SqlParameter("@Compte", Compte), New SqlParameter("@IdRDV", IdRDV), New SqlParameter("@Calendrier", Calendrier))
        End Function
        Public Overridable Function Update(ByVal dataTable As SYNCHRO_GMAIL_CALENDAR.SYNCHRO_GMAIL_CALENDARDataTable) As Integer
            Return Enregistrer(dataTable)
        End Function
    End Class

End Namespace

Namespace Dst_RDVTableAdapters

    Public Class RENDEZVOUS_CATEGORIESTableAdapter
        Inherits AdaptateurTable
        Public Sub New()
            MyBase.New("RENDEZVOUS_CATEGORIES", "Id")
        End Sub
        Public Overridable Function Fill(ByVal dataTable As Dst_RDV.RENDEZVOUS_CATEGORIESDataTable) As Integer
            Return Remplir(dataTable, "")
        End Function
        Public Overridable Function Update(ByVal dataTable As Dst_RDV.RENDEZVOUS_CATEGORIESDataTable) As Integer
            Return Enregistrer(dataTable)
        End Function
    End Class

End Namespace
