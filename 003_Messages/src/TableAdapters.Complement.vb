Imports System.Data.SqlClient

''' <summary>
''' The table adapter of a typed table: the connection (the settings' one by default), and the
''' Fill, queries and Update that the TableAdapter designer generates, over SqlClient. Update writes
''' the added, changed and deleted rows by the table's key; an added row gets its identity back.
''' </summary>
Public MustInherit Class AdaptateurTable(Of TTable As DataTable)
    Inherits System.ComponentModel.Component

    ''' <summary>
    ''' Built on first read of Connection from m_ChaineConnexion, then shared by every Remplir and
    ''' Update of this adapter instance. SqlDataAdapter.Fill and Update open a closed connection
    ''' themselves and close it again when done, so no call here opens it.
    ''' </summary>
    Private m_Connection As SqlConnection
    ''' <summary>
    ''' Table name written between brackets into the SQL text of Fill and of the three Update
    ''' commands. It goes into the text itself, not into a parameter.
    ''' </summary>
    Private ReadOnly m_Table As String
    ''' <summary>
    ''' Evaluated only when the connection is first built, so the setting's value at that moment is
    ''' the one kept. Each subclass passes a lambda reading one My.Settings connection string, so
    ''' the constructor itself never reads the settings.
    ''' </summary>
    Private ReadOnly m_ChaineConnexion As Func(Of String)

    ''' <summary>
    ''' Subclasses give only the table name and the connection string source. Nothing touches the
    ''' database until a Fill, a query or an Update runs.
    ''' </summary>
    Protected Sub New(ByVal _Table As String, ByVal _ChaineConnexion As Func(Of String))
        m_Table = _Table
        m_ChaineConnexion = _ChaineConnexion
    End Sub

    ''' <summary>
    ''' When True, the default, every Remplir empties the table before querying, so it ends with
    ''' only the query's rows. When False, fetched rows are added to the existing ones, and the
    ''' adapter refreshes rows whose primary key is already present rather than adding them twice.
    ''' </summary>
    Public Property ClearBeforeFill As Boolean = True

    ''' <summary>
    ''' Assigning Nothing makes the next read build a fresh connection from the settings. Assigning
    ''' another connection sends every later command of this adapter through it.
    ''' </summary>
    Friend Property Connection As SqlConnection
        Get
            If m_Connection Is Nothing Then m_Connection = New SqlConnection(m_ChaineConnexion())
            Return m_Connection
        End Get
        Set(value As SqlConnection)
            m_Connection = value
        End Set
    End Property

    ''' <summary>Fills the table with the rows of a query (parameters @p0, @p1...).</summary>
    Protected Function Remplir(ByVal _Table As TTable, ByVal _Requete As String, ParamArray _Valeurs As Object()) As Integer
        ' The table is cleared before the command runs, so a query that fails leaves it empty when
        ' ClearBeforeFill is set.
        If ClearBeforeFill Then _Table.Clear()
        Using Commande As New SqlCommand(_Requete, Connection)
            ' Values are bound by position: the first extra argument becomes @p0, the second @p1,
            ' and so on, so every query text numbers its placeholders in argument order. A
            ' placeholder used several times, such as @p0 in RechercherParMail, takes one value.
            For i As Integer = 0 To _Valeurs.Length - 1
                ' A Nothing argument is sent as DBNull.Value, because AddWithValue infers the SQL
                ' type from the value. Under SQL Server's default ANSI_NULLS, a "column = NULL"
                ' test then matches no row.
                Commande.Parameters.AddWithValue("@p" & i, If(_Valeurs(i), DBNull.Value))
            Next
            Using Adaptateur As New SqlDataAdapter(Commande)
                ' Returns the number of rows the adapter added or refreshed in _Table, which is 0
                ' when the query finds nothing.
                Return Adaptateur.Fill(_Table)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Every row of the table, unfiltered. GetData goes through this overridable method, so an
    ''' override changes both.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataTable As TTable) As Integer
        Return Remplir(dataTable, "SELECT * FROM [" & m_Table & "]")
    End Function

    Public Overridable Function GetData() As TTable
        ' TTable is only constrained to DataTable, so this relies on a public parameterless
        ' constructor, such as New in AFFAIREDataTable; without one, Activator throws
        ' MissingMethodException.
        Dim t As TTable = Activator.CreateInstance(Of TTable)()
        Fill(t)
        Return t
    End Function

    Public Overridable Function Update(ByVal dataTable As TTable) As Integer
        ' An empty filter and sort with this state mask keep Added rows, the current version of
        ' Modified rows, and Deleted rows; Unchanged rows are left out. A table with no pending
        ' change yields an empty array, which the array overload turns into 0 without a database
        ' call.
        Return Update(dataTable.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted))
    End Function

    Public Overridable Function Update(ByVal dataRow As DataRow) As Integer
        ' Wraps the single row so that it takes the same path as a batch.
        Return Update(New DataRow() {dataRow})
    End Function

    Public Overridable Function Update(ByVal dataRows() As DataRow) As Integer
        ' Returning here comes before dataRows(0) is read, so an empty array never throws.
        If dataRows.Length = 0 Then Return 0
        ' All rows are taken to belong to the first row's table; that table's schema alone shapes
        ' the three commands.
        Dim Table As DataTable = dataRows(0).Table
        ' Only the first primary key column is used, and the first column stands in when the table
        ' has no primary key. For ACTIONS this is IdAction, for AFFAIRE_RECENTE it is Id.
        Dim Cle As DataColumn = If(Table.PrimaryKey.Length > 0, Table.PrimaryKey(0), Table.Columns(0))
        ' The predicate keeps exactly the columns that are not AutoIncrement, key or not. An
        ' auto-increment key stays out of the INSERT list and the SET list, while a key the client
        ' supplies is inserted like any other column.
        Dim Colonnes As List(Of DataColumn) = Table.Columns.Cast(Of DataColumn).Where(Function(c) Not c.AutoIncrement AndAlso c IsNot Cle OrElse (c Is Cle AndAlso Not c.AutoIncrement)).ToList
        Using Adaptateur As New SqlDataAdapter()
            ' Example for AFFAIRE_RECENTE, whose Id is AutoIncrement: INSERT INTO
            ' [AFFAIRE_RECENTE] ([Login], [IdAffaire], [DateAcces]) VALUES (@Login, @IdAffaire,
            ' @DateAcces); SELECT * FROM [AFFAIRE_RECENTE] WHERE [Id] = SCOPE_IDENTITY().
            ' SCOPE_IDENTITY gives the identity made by this INSERT in this scope, not one made by
            ' a trigger.
            Dim Insertion As New SqlCommand("INSERT INTO [" & m_Table & "] (" & String.Join(", ", Colonnes.Select(Function(c) "[" & c.ColumnName & "]")) & ") VALUES (" & String.Join(", ", Colonnes.Select(Function(c) "@" & c.ColumnName)) & ")" &
                                            If(Cle.AutoIncrement, "; SELECT * FROM [" & m_Table & "] WHERE [" & Cle.ColumnName & "] = SCOPE_IDENTITY()", ""), Connection)
            ' The first record the INSERT batch returns is copied into the DataRow. The temporary
            ' negative key (-1, -2… from the typed tables' seed and step of -1) and any server
            ' defaults are thereby replaced by the stored values. With no trailing SELECT, nothing
            ' comes back and the row keeps its own values.
            Insertion.UpdatedRowSource = UpdateRowSource.FirstReturnedRecord
            ' The key is left out of SET and matched through its Original version, so a row whose
            ' key changed in memory is still found by its old value. Every other kept column is
            ' written, changed or not.
            Dim MiseAJour As New SqlCommand("UPDATE [" & m_Table & "] SET " & String.Join(", ", Colonnes.Where(Function(c) c IsNot Cle).Select(Function(c) "[" & c.ColumnName & "] = @" & c.ColumnName)) & " WHERE [" & Cle.ColumnName & "] = @Original_" & Cle.ColumnName, Connection)
            ' A Deleted row holds only its Original version, which is why the key is read from
            ' there.
            Dim Suppression As New SqlCommand("DELETE FROM [" & m_Table & "] WHERE [" & Cle.ColumnName & "] = @Original_" & Cle.ColumnName, Connection)
            For Each c As DataColumn In Colonnes
                ' CObj(Nothing) selects the constructor that takes a value rather than the one
                ' that takes a SqlDbType, so each parameter's type comes from the row's value when
                ' the command runs. SourceColumn binds the parameter to the same-named column in
                ' its Current version.
                Insertion.Parameters.Add(New SqlParameter("@" & c.ColumnName, CObj(Nothing)) With {.SourceColumn = c.ColumnName})
                If c IsNot Cle Then MiseAJour.Parameters.Add(New SqlParameter("@" & c.ColumnName, CObj(Nothing)) With {.SourceColumn = c.ColumnName})
            Next
            ' The WHERE value comes from the key's Original version, as set on the matching
            ' parameter in both UPDATE and DELETE.
            MiseAJour.Parameters.Add(New SqlParameter("@Original_" & Cle.ColumnName, CObj(Nothing)) With {.SourceColumn = Cle.ColumnName, .SourceVersion = DataRowVersion.Original})
            Suppression.Parameters.Add(New SqlParameter("@Original_" & Cle.ColumnName, CObj(Nothing)) With {.SourceColumn = Cle.ColumnName, .SourceVersion = DataRowVersion.Original})
            Adaptateur.InsertCommand = Insertion
            Adaptateur.UpdateCommand = MiseAJour
            Adaptateur.DeleteCommand = Suppression
            ' Per row, the adapter chooses INSERT, UPDATE or DELETE from its RowState and, by
            ' default, calls AcceptChanges on each row that succeeds. A command that affects no
            ' row raises DBConcurrencyException. The result is the number of rows updated.
            Return Adaptateur.Update(dataRows)
        End Using
    End Function
End Class

Namespace dst_MessagesTableAdapters

    ''' <summary>
    ''' Bound to the FICHIER table through the MESSAGE_ConnectionString setting, read only when the
    ''' connection is first built.
    ''' </summary>
    Public Class FICHIERTableAdapter
        Inherits AdaptateurTable(Of dst_Messages.FICHIERDataTable)
        Public Sub New()
            MyBase.New("FICHIER", Function() Global.Messages.My.MySettings.Default.MESSAGE_ConnectionString)
        End Sub
        Public Function FillByIdMessage(ByVal dataTable As dst_Messages.FICHIERDataTable, ByVal IdMessage As Long) As Integer
            ' IdMessage is sent as @p0 and typed bigint from the Long argument.
            Return Remplir(dataTable, "SELECT * FROM FICHIER WHERE IdMessage = @p0", IdMessage)
        End Function
        Public Function FillByRelatedID(ByVal dataTable As dst_Messages.FICHIERDataTable, ByVal RelatedID As String) As Integer
            ' A Nothing RelatedID is sent as DBNull, so the = test finds no row.
            Return Remplir(dataTable, "SELECT * FROM FICHIER WHERE RelatedID = @p0", RelatedID)
        End Function
    End Class

    ''' <summary>
    ''' Bound to MESSAGE_UIDL on the same MESSAGE connection string as FICHIER.
    ''' </summary>
    Public Class MESSAGE_UIDLTableAdapter
        Inherits AdaptateurTable(Of dst_Messages.MESSAGE_UIDLDataTable)
        Public Sub New()
            MyBase.New("MESSAGE_UIDL", Function() Global.Messages.My.MySettings.Default.MESSAGE_ConnectionString)
        End Sub
        ''' <summary>The UIDLs already received for the login and the mail account.</summary>
        Public Function FillByCompte(ByVal dataTable As dst_Messages.MESSAGE_UIDLDataTable, ByVal Login As String, ByVal Compte As String) As Integer
            ' Both conditions must hold: Login is @p0 and Compte is @p1, following the argument
            ' order.
            Return Remplir(dataTable, "SELECT * FROM MESSAGE_UIDL WHERE Login = @p0 AND Compte = @p1", Login, Compte)
        End Function
    End Class

    Public Class MESSAGE_CALENDRIERTableAdapter
        Inherits AdaptateurTable(Of dst_Messages.MESSAGE_CALENDRIERDataTable)
        Public Sub New()
            MyBase.New("MESSAGE_CALENDRIER", Function() Global.Messages.My.MySettings.Default.MESSAGE_ConnectionString)
        End Sub
        Public Function FillByUid(ByVal dataTable As dst_Messages.MESSAGE_CALENDRIERDataTable, ByVal Uid As String) As Integer
            ' The table is emptied first (ClearBeforeFill) even when no row has this Uid.
            Return Remplir(dataTable, "SELECT * FROM MESSAGE_CALENDRIER WHERE Uid = @p0", Uid)
        End Function
    End Class

    Partial Public Class MESSAGE_CLASSEMENTTableAdapter
        ''' <summary>The folders of the login for the account: IMAP folders, or the folders of the base.</summary>
        Public Overridable Function RecupererDossierParCompte(ByVal dataTable As dst_Messages.MESSAGE_CLASSEMENTDataTable, ByVal Login As String, ByVal Compte As String, ByVal Imap As Boolean) As Integer
            ' Clears the table the same way Remplir does, but binds named parameters instead of
            ' @p0, @p1.
            If Me.ClearBeforeFill Then dataTable.Clear()
            ' Rows whose Compte is NULL or empty come back for every account, together with the
            ' account's own rows. A NULL Imap counts as 0 (False), and rows are sorted by Ordre.
            Using Commande As New SqlCommand("SELECT * FROM MESSAGE_CLASSEMENT WHERE Login = @Login AND (Compte = @Compte OR Compte IS NULL OR Compte = '') AND ISNULL(Imap, 0) = @Imap ORDER BY Ordre", Me.Connection)
                Commande.Parameters.AddWithValue("@Login", Login)
                ' A Nothing account becomes "", so only the rows shared by all accounts match.
                Commande.Parameters.AddWithValue("@Compte", If(Compte, ""))
                ' The Boolean goes out as a bit, True as 1 and False as 0, and is compared with
                ' ISNULL(Imap, 0).
                Commande.Parameters.AddWithValue("@Imap", Imap)
                Using Adaptateur As New SqlDataAdapter(Commande)
                    Return Adaptateur.Fill(dataTable)
                End Using
            End Using
        End Function
    End Class

End Namespace

Namespace dst_ContactTableAdapters

    ''' <summary>
    ''' CONTACT and the other tables below use the VALNENIA_ConnectionString setting instead of the
    ''' MESSAGE one.
    ''' </summary>
    Public Class CONTACTTableAdapter
        Inherits AdaptateurTable(Of dst_Contact.CONTACTDataTable)
        Public Sub New()
            MyBase.New("CONTACT", Function() Global.Messages.My.MySettings.Default.VALNENIA_ConnectionString)
        End Sub
        ''' <summary>Every contact that is not archived.</summary>
        Public Function FillAll(ByVal dataTable As dst_Contact.CONTACTDataTable) As Integer
            ' A NULL Archive counts as 0, so contacts never flagged are treated as not archived.
            Return Remplir(dataTable, "SELECT * FROM CONTACT WHERE ISNULL(Archive, 0) = 0 ORDER BY Nom, Prenom")
        End Function
        Public Function FillbyArchive(ByVal dataTable As dst_Contact.CONTACTDataTable, ByVal Archive As Boolean) As Integer
            ' Example: Archive False is sent as 0 and returns active contacts, NULL flags
            ' included; Archive True is sent as 1 and returns only archived ones.
            Return Remplir(dataTable, "SELECT * FROM CONTACT WHERE ISNULL(Archive, 0) = @p0 ORDER BY Nom, Prenom", Archive)
        End Function
        Public Function FillByIdContact(ByVal dataTable As dst_Contact.CONTACTDataTable, ByVal IdContact As Integer) As Integer
            Return Remplir(dataTable, "SELECT * FROM CONTACT WHERE IdContact = @p0", IdContact)
        End Function
        ''' <summary>The contacts having this address.</summary>
        Public Function RechercherParMail(ByVal dataTable As dst_Contact.CONTACTDataTable, ByVal Mail As String) As Integer
            ' A single @p0 value is compared with all three address columns, and a match in any
            ' one of them selects the contact.
            Return Remplir(dataTable, "SELECT * FROM CONTACT WHERE Mail_1 = @p0 OR Mail_2 = @p0 OR Mail_3 = @p0", Mail)
        End Function
        ''' <summary>The contacts whose address or name holds the text (as the interlocutors' search).</summary>
        Public Function RechercherParMailEtNom(ByVal dataTable As dst_Contact.CONTACTDataTable, ByVal _Mail As String, ByVal _Nom As String) As Integer
            ' In Visual Basic, Nothing = "" is True, so a null or empty address also returns -1,
            ' without a query and without clearing the table.
            If _Mail = "" Then Return -1
            ' Both texts are wrapped in %. Example: "dup" and "mar" give LIKE '%dup%' and '%mar%'.
            ' A null or empty _Nom gives '%%', which matches every non-null Nom, Prenom or
            ' Affiche_Comme. Any % or _ inside the text acts as a LIKE wildcard.
            Return Remplir(dataTable, "SELECT * FROM CONTACT WHERE Mail_1 LIKE @p0 OR Mail_2 LIKE @p0 OR Mail_3 LIKE @p0 OR Nom LIKE @p1 OR Prenom LIKE @p1 OR Affiche_Comme LIKE @p1", "%" & _Mail & "%", "%" & _Nom & "%")
        End Function
    End Class

    Public Class CONTACT_RECENTTableAdapter
        Inherits AdaptateurTable(Of dst_Contact.CONTACT_RECENTDataTable)
        Public Sub New()
            MyBase.New("CONTACT_RECENT", Function() Global.Messages.My.MySettings.Default.VALNENIA_ConnectionString)
        End Sub
        ''' <summary>The last contacts the login used, the most recent first.</summary>
        Public Function FillByLogin(ByVal dataTable As dst_Contact.CONTACT_RECENTDataTable, ByVal Login As String, ByVal Nombre As Integer) As Integer
            ' Math.Max keeps TOP from getting a negative count. Example: Nombre -3 becomes TOP (0)
            ' and returns no rows, while Nombre 10 returns the 10 rows with the latest DateAcces.
            Return Remplir(dataTable, "SELECT TOP (@p1) * FROM CONTACT_RECENT WHERE Login = @p0 ORDER BY DateAcces DESC", Login, Math.Max(0, Nombre))
        End Function
    End Class

End Namespace

Namespace dst_AffaireTableAdapters

    Public Class AFFAIRE_RECENTETableAdapter
        Inherits AdaptateurTable(Of dst_Affaire.AFFAIRE_RECENTEDataTable)
        Public Sub New()
            MyBase.New("AFFAIRE_RECENTE", Function() Global.Messages.My.MySettings.Default.VALNENIA_ConnectionString)
        End Sub
        ''' <summary>The last affaires the login used, the most recent first.</summary>
        Public Function FillByLogin(ByVal dataTable As dst_Affaire.AFFAIRE_RECENTEDataTable, ByVal Login As String, ByVal Nombre As Integer) As Integer
            ' Same clamp as CONTACT_RECENT: a Nombre below 0 becomes 0 and fills nothing.
            Return Remplir(dataTable, "SELECT TOP (@p1) * FROM AFFAIRE_RECENTE WHERE Login = @p0 ORDER BY DateAcces DESC", Login, Math.Max(0, Nombre))
        End Function
    End Class

End Namespace

Namespace dst_ListeDiffusionTableAdapters

    Public Class CONTACT_LISTE_DIFFUSIONTableAdapter
        Inherits AdaptateurTable(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable)
        Public Sub New()
            MyBase.New("CONTACT_LISTE_DIFFUSION", Function() Global.Messages.My.MySettings.Default.VALNENIA_ConnectionString)
        End Sub
        ''' <summary>The lists the login may use: its own and the public ones.</summary>
        Public Function FillByLogin(ByVal dataTable As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable, ByVal Login As String) As Integer
            ' Returns the login's own lists plus every list whose estPrive is NULL or 0, whoever
            ' owns it, sorted by Libelle.
            Return Remplir(dataTable, "SELECT * FROM CONTACT_LISTE_DIFFUSION WHERE Login = @p0 OR ISNULL(estPrive, 0) = 0 ORDER BY Libelle", Login)
        End Function
        ''' <summary>The usable lists of that name (case ignored).</summary>
        Public Function FillByLibelle(ByVal dataTable As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable, ByVal Login As String, ByVal Libelle As String) As Integer
            ' Libelle is lowered before it is sent, and Nothing becomes "". The SQL compares it
            ' with = against the stored Libelle, limited to lists the login owns or that are
            ' public.
            Return Remplir(dataTable, "SELECT * FROM CONTACT_LISTE_DIFFUSION WHERE Libelle = @p1 AND (Login = @p0 OR ISNULL(estPrive, 0) = 0)", Login, If(Libelle, "").ToLower)
        End Function
        ''' <summary>The lists whose name holds the text.</summary>
        Public Function RechercherParNom(ByVal dataTable As dst_ListeDiffusion.CONTACT_LISTE_DIFFUSIONDataTable, ByVal Nom As String) As Integer
            ' A null or empty name returns -1 before any query, leaving the table as it was.
            If Nom = "" Then Return -1
            ' Matches by Libelle alone, with no Login filter, unlike FillByLogin.
            Return Remplir(dataTable, "SELECT * FROM CONTACT_LISTE_DIFFUSION WHERE Libelle LIKE @p0", "%" & Nom & "%")
        End Function
    End Class

    ''' <summary>
    ''' Has only the base members: Fill, GetData and the Update overloads on
    ''' CONTACT_LISTE_DIFFUSION_CONTACTS.
    ''' </summary>
    Public Class CONTACT_LISTE_DIFFUSION_CONTACTSTableAdapter
        Inherits AdaptateurTable(Of dst_ListeDiffusion.CONTACT_LISTE_DIFFUSION_CONTACTSDataTable)
        Public Sub New()
            MyBase.New("CONTACT_LISTE_DIFFUSION_CONTACTS", Function() Global.Messages.My.MySettings.Default.VALNENIA_ConnectionString)
        End Sub
    End Class

End Namespace
