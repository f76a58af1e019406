' The rest of the typed DataSet dst_Messages (the code the DataSet designer generates from its schema), as far as the
' files use it: the tables, rows and change events that the other pieces of dst_Messages do not hold.
Option Strict Off
Option Explicit On

<Global.System.Serializable(), Global.System.ComponentModel.DesignerCategoryAttribute("code"), Global.System.Xml.Serialization.XmlRootAttribute("dst_Messages")>  _
Partial Public Class dst_Messages
    ''' <summary>
    ''' These six fields hold the typed tables. InitClass fills them on construction, and InitVars
    ''' fills them again after a clone. The public typed access to each table goes through these
    ''' fields.
    ''' </summary>
    Private tableMESSAGE As MESSAGEDataTable
    Private tableMESSAGE_CLASSEMENT As MESSAGE_CLASSEMENTDataTable
    Private tableMESSAGE_REGLE As MESSAGE_REGLEDataTable
    Private tableFICHIER As FICHIERDataTable
    Private tableMESSAGE_UIDL As MESSAGE_UIDLDataTable
    Private tableMESSAGE_CALENDRIER As MESSAGE_CALENDRIERDataTable
    ''' <summary>
    ''' Builds the DataSet with all six tables already created. BeginInit and EndInit bracket
    ''' InitClass so that the schema is completed in one step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub
    ''' <summary>
    ''' MyBase.Clone rebuilds the schema, without rows, in a new dst_Messages and clones each table,
    ''' which rebinds its own columns. InitVars then points the six table fields at the clone's
    ''' tables, so the typed accessors on the clone do not reach back into this DataSet.
    ''' </summary>
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dst_Messages = CType(MyBase.Clone,dst_Messages)
        cln.InitVars()
        Return cln
    End Function
    ''' <summary>
    ''' Looks up each table by name and rebinds both the field and that table's column fields. A
    ''' table missing from Tables yields Nothing, and the If guards skip it instead of throwing
    ''' NullReferenceException.
    ''' </summary>
    Friend Sub InitVars()
        Me.tableMESSAGE = CType(MyBase.Tables("MESSAGE"),MESSAGEDataTable)
        If (Not (Me.tableMESSAGE) Is Nothing) Then
            Me.tableMESSAGE.InitVars()
        End If
        Me.tableMESSAGE_CLASSEMENT = CType(MyBase.Tables("MESSAGE_CLASSEMENT"),MESSAGE_CLASSEMENTDataTable)
        If (Not (Me.tableMESSAGE_CLASSEMENT) Is Nothing) Then
            Me.tableMESSAGE_CLASSEMENT.InitVars()
        End If
        Me.tableMESSAGE_REGLE = CType(MyBase.Tables("MESSAGE_REGLE"),MESSAGE_REGLEDataTable)
        If (Not (Me.tableMESSAGE_REGLE) Is Nothing) Then
            Me.tableMESSAGE_REGLE.InitVars()
        End If
        Me.tableFICHIER = CType(MyBase.Tables("FICHIER"),FICHIERDataTable)
        If (Not (Me.tableFICHIER) Is Nothing) Then
            Me.tableFICHIER.InitVars()
        End If
        Me.tableMESSAGE_UIDL = CType(MyBase.Tables("MESSAGE_UIDL"),MESSAGE_UIDLDataTable)
        If (Not (Me.tableMESSAGE_UIDL) Is Nothing) Then
            Me.tableMESSAGE_UIDL.InitVars()
        End If
        Me.tableMESSAGE_CALENDRIER = CType(MyBase.Tables("MESSAGE_CALENDRIER"),MESSAGE_CALENDRIERDataTable)
        If (Not (Me.tableMESSAGE_CALENDRIER) Is Nothing) Then
            Me.tableMESSAGE_CALENDRIER.InitVars()
        End If
    End Sub
    ''' <summary>
    ''' Names the DataSet and adds the six tables in a fixed order. Each table is fully built by its
    ''' own constructor before it is added, so the DataSet never holds a half-initialized table.
    ''' </summary>
    Private Sub InitClass()
        Me.DataSetName = "dst_Messages"
        Me.Prefix = ""
        ' With EnforceConstraints on, the primary keys are checked on each add or change. A
        ' duplicate key throws ConstraintException at that moment instead of when the data is
        ' saved.
        Me.EnforceConstraints = true
        ' MESSAGE is added first. Tables(0) is MESSAGE and Tables(5) is MESSAGE_CALENDRIER, for
        ' code that reaches the tables by index.
        Me.tableMESSAGE = New MESSAGEDataTable()
        MyBase.Tables.Add(Me.tableMESSAGE)
        Me.tableMESSAGE_CLASSEMENT = New MESSAGE_CLASSEMENTDataTable()
        MyBase.Tables.Add(Me.tableMESSAGE_CLASSEMENT)
        Me.tableMESSAGE_REGLE = New MESSAGE_REGLEDataTable()
        MyBase.Tables.Add(Me.tableMESSAGE_REGLE)
        Me.tableFICHIER = New FICHIERDataTable()
        MyBase.Tables.Add(Me.tableFICHIER)
        Me.tableMESSAGE_UIDL = New MESSAGE_UIDLDataTable()
        MyBase.Tables.Add(Me.tableMESSAGE_UIDL)
        Me.tableMESSAGE_CALENDRIER = New MESSAGE_CALENDRIERDataTable()
        MyBase.Tables.Add(Me.tableMESSAGE_CALENDRIER)
    End Sub
    Partial Public Class MESSAGEDataTable
        ''' <summary>
        ''' Builds the MESSAGE table. The name set here is the one the DataSet's InitVars passes to
        ''' Tables("MESSAGE"), so the two must match.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MESSAGE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Each Column accessor returns the field bound by InitClass or InitVars. After a clone,
        ''' they return the clone's columns only because InitVars has rebound the fields.
        ''' </summary>
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        Public ReadOnly Property DateAjoutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateAjout
            End Get
        End Property
        Public ReadOnly Property MessageLuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessageLu
            End Get
        End Property
        Public ReadOnly Property AccuseReceptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccuseReception
            End Get
        End Property
        Public ReadOnly Property FlagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFlag
            End Get
        End Property
        ''' <summary>
        ''' DateReception, unlike DateAjout, has an IsNull helper on the row. Its column may
        ''' therefore be DBNull, and callers should test it before reading.
        ''' </summary>
        Public ReadOnly Property DateReceptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateReception
            End Get
        End Property
        Public ReadOnly Property ObjetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnObjet
            End Get
        End Property
        Public ReadOnly Property MessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessage
            End Get
        End Property
        Public ReadOnly Property ImportanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImportance
            End Get
        End Property
        Public ReadOnly Property PieceJointeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPieceJointe
            End Get
        End Property
        ''' <summary>
        ''' IdAffaire and IdContact are the two columns whose rows can be reset to DBNull through
        ''' SetIdAffaireNull and SetIdContactNull.
        ''' </summary>
        Public ReadOnly Property IdAffaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdAffaire
            End Get
        End Property
        Public ReadOnly Property IdContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdContact
            End Get
        End Property
        Public ReadOnly Property LoginAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginA
            End Get
        End Property
        Public ReadOnly Property LoginDeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginDe
            End Get
        End Property
        Public ReadOnly Property MessageInterneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessageInterne
            End Get
        End Property
        Public ReadOnly Property ContenuChargeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContenuCharge
            End Get
        End Property
        ''' <summary>
        ''' ListeDestinataire, ListeDestinataireCc and ListeDestinataireCci are each a single String
        ''' column. Any structure inside the string is left to the code that reads and writes it.
        ''' </summary>
        Public ReadOnly Property ListeDestinataireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnListeDestinataire
            End Get
        End Property
        Public ReadOnly Property Mail_DeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMail_De
            End Get
        End Property
        Public ReadOnly Property MessageIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMessageID
            End Get
        End Property
        ''' <summary>
        ''' Uidl holds a String here and is nullable at the row level (IsUidlNull). In MESSAGE_UIDL
        ''' the same-named column is declared non-null.
        ''' </summary>
        Public ReadOnly Property UidlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUidl
            End Get
        End Property
        Public ReadOnly Property RelatedContentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRelatedContent
            End Get
        End Property
        Public ReadOnly Property MailEnvoiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMailEnvoi
            End Get
        End Property
        ''' <summary>
        ''' IdClassement is an Integer, matching the Integer IdClassement key of MESSAGE_CLASSEMENT,
        ''' which FindByIdClassement accepts directly.
        ''' </summary>
        Public ReadOnly Property IdClassementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdClassement
            End Get
        End Property
        Public ReadOnly Property ListeDestinataireCcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnListeDestinataireCc
            End Get
        End Property
        Public ReadOnly Property ListeDestinataireCciColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnListeDestinataireCci
            End Get
        End Property
        Public ReadOnly Property LoginDePlusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLoginDePlus
            End Get
        End Property
        Public ReadOnly Property BrouillonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrouillon
            End Get
        End Property
        Public ReadOnly Property CompteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompte
            End Get
        End Property
        ''' <summary>
        ''' Imap is a Boolean column on the message. MESSAGE_CLASSEMENT has a Boolean column of the
        ''' same name.
        ''' </summary>
        Public ReadOnly Property ImapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImap
            End Get
        End Property
        Public ReadOnly Property AccuseLectureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAccuseLecture
            End Get
        End Property
        Public ReadOnly Property EstLuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEstLu
            End Get
        End Property
        Public ReadOnly Property TypeBodyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeBody
            End Get
        End Property
        Public ReadOnly Property ClassementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnClassement
            End Get
        End Property
        Public ReadOnly Property CalendrierRecuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCalendrierRecu
            End Get
        End Property
        ''' <summary>
        ''' Returns Rows.Count, including rows marked deleted until AcceptChanges removes them.
        ''' Browsable(false) hides it from designers.
        ''' </summary>
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        ''' <summary>
        ''' Returns the row at that position in Rows order, cast to MESSAGERow. An out-of-range
        ''' index throws.
        ''' </summary>
        Public Default ReadOnly Property Item(ByVal index As Integer) As MESSAGERow
            Get
                Return CType(Me.Rows(index),MESSAGERow)
            End Get
        End Property
        ''' <summary>
        ''' Handlers for this event take the MESSAGERowChangeEventHandler signature declared after
        ''' the row class.
        ''' </summary>
        Public Event MESSAGERowChanging As MESSAGERowChangeEventHandler
    End Class
    Partial Public Class MESSAGERow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning MESSAGE table, cached once in the constructor. Each property reaches its
        ''' column through this field.
        ''' </summary>
        Private tableMESSAGE As MESSAGEDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMESSAGE = CType(Me.Table,MESSAGEDataTable)
        End Sub
        ''' <summary>
        ''' Id is a Long, unlike the Integer keys of the other tables. FICHIER.IdMessage is a Long
        ''' as well, so a message Id can be stored there without narrowing.
        ''' </summary>
        Public Property Id() As Long
            Get
                Return CType(Me(Me.tableMESSAGE.IdColumn),Long)
            End Get
            Set
                Me(Me.tableMESSAGE.IdColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' DateAjout has no DBNull guard. A row whose DateAjout is DBNull throws
        ''' InvalidCastException from CType directly, not StrongTypingException.
        ''' </summary>
        Public Property DateAjout() As Date
            Get
                Return CType(Me(Me.tableMESSAGE.DateAjoutColumn),Date)
            End Get
            Set
                Me(Me.tableMESSAGE.DateAjoutColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' MessageLu is read as an Integer with no guard, so a DBNull value throws
        ''' InvalidCastException as it stands. A separate Boolean EstLu column also exists further
        ''' down.
        ''' </summary>
        Public Property MessageLu() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE.MessageLuColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE.MessageLuColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Boolean columns such as this one cannot return Nothing. A DBNull value becomes a
        ''' StrongTypingException, so callers that allow missing values should check
        ''' IsAccuseReceptionNull first.
        ''' </summary>
        Public Property AccuseReception() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.AccuseReceptionColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''AccuseReception'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.AccuseReceptionColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when AccuseReception holds DBNull, the case in which the getter above
        ''' throws.
        ''' </summary>
        Public Function IsAccuseReceptionNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.AccuseReceptionColumn)
        End Function
        ''' <summary>
        ''' Flag is an unguarded Integer. No meaning is given to its values in this table.
        ''' </summary>
        Public Property Flag() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE.FlagColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE.FlagColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' A Date cannot hold Nothing in this property, so a DBNull DateReception has no value to
        ''' return. The getter throws StrongTypingException instead, and IsDateReceptionNull is the
        ''' way to test for that case.
        ''' </summary>
        Public Property DateReception() As Date
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.DateReceptionColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''DateReception'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.DateReceptionColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when DateReception holds DBNull. Use it before reading DateReception for a
        ''' message whose DateReception may never have been set.
        ''' </summary>
        Public Function IsDateReceptionNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.DateReceptionColumn)
        End Function
        ''' <summary>
        ''' Objet returns the stored string. DBNull is rethrown as a StrongTypingException naming
        ''' Objet and MESSAGE, while an empty string is returned as is.
        ''' </summary>
        Public Property Objet() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ObjetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Objet'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ObjetColumn) = value
            End Set
        End Property
        Public Function IsObjetNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ObjetColumn)
        End Function
        ''' <summary>
        ''' Message follows the same guard as Objet. Test IsMessageNull when the column may be
        ''' unset.
        ''' </summary>
        Public Property Message() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.MessageColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Message'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.MessageColumn) = value
            End Set
        End Property
        Public Function IsMessageNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.MessageColumn)
        End Function
        ''' <summary>
        ''' Importance is an Integer with no range check. Any Integer is stored, and DBNull raises
        ''' StrongTypingException on read.
        ''' </summary>
        Public Property Importance() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ImportanceColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Importance'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ImportanceColumn) = value
            End Set
        End Property
        Public Function IsImportanceNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ImportanceColumn)
        End Function
        Public Property PieceJointe() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.PieceJointeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''PieceJointe'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.PieceJointeColumn) = value
            End Set
        End Property
        Public Function IsPieceJointeNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.PieceJointeColumn)
        End Function
        ''' <summary>
        ''' IdAffaire reads as an Integer, and DBNull raises StrongTypingException. Use
        ''' IsIdAffaireNull to test for the unset case and SetIdAffaireNull to return to it.
        ''' </summary>
        Public Property IdAffaire() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.IdAffaireColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdAffaire'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.IdAffaireColumn) = value
            End Set
        End Property
        Public Function IsIdAffaireNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.IdAffaireColumn)
        End Function
        ''' <summary>
        ''' Writes Convert.DBNull into IdAffaire, after which IsIdAffaireNull returns True and the
        ''' IdAffaire getter throws. Assigning Nothing through the property setter would not clear
        ''' the value the same way, because Nothing becomes 0 when passed as an Integer.
        ''' </summary>
        Public Sub SetIdAffaireNull()
            Me(Me.tableMESSAGE.IdAffaireColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' IdContact mirrors IdAffaire: it is an Integer with a DBNull guard and has both an IsNull
        ''' helper and a SetNull helper.
        ''' </summary>
        Public Property IdContact() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.IdContactColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdContact'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.IdContactColumn) = value
            End Set
        End Property
        Public Function IsIdContactNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.IdContactColumn)
        End Function
        ''' <summary>
        ''' Stores DBNull in IdContact. This is the only way shown here to make that column empty
        ''' again after a value has been set.
        ''' </summary>
        Public Sub SetIdContactNull()
            Me(Me.tableMESSAGE.IdContactColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' LoginA has no DBNull guard. A DBNull value throws InvalidCastException directly, and an
        ''' empty string is returned unchanged.
        ''' </summary>
        Public Property LoginA() As String
            Get
                Return CType(Me(Me.tableMESSAGE.LoginAColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE.LoginAColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' LoginDe is guarded, and IsLoginDeNull tests for DBNull before a read.
        ''' </summary>
        Public Property LoginDe() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.LoginDeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LoginDe'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.LoginDeColumn) = value
            End Set
        End Property
        Public Function IsLoginDeNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.LoginDeColumn)
        End Function
        ''' <summary>
        ''' MessageInterne is a guarded Boolean. A row never assigned holds DBNull and throws on
        ''' read instead of returning False.
        ''' </summary>
        Public Property MessageInterne() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.MessageInterneColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''MessageInterne'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.MessageInterneColumn) = value
            End Set
        End Property
        Public Function IsMessageInterneNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.MessageInterneColumn)
        End Function
        ''' <summary>
        ''' ContenuCharge is a guarded Boolean. Reading it on a row where it was never set throws
        ''' StrongTypingException.
        ''' </summary>
        Public Property ContenuCharge() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ContenuChargeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ContenuCharge'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ContenuChargeColumn) = value
            End Set
        End Property
        Public Function IsContenuChargeNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ContenuChargeColumn)
        End Function
        ''' <summary>
        ''' ListeDestinataire is returned as the raw stored string. DBNull is turned into a
        ''' StrongTypingException.
        ''' </summary>
        Public Property ListeDestinataire() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ListeDestinataireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ListeDestinataire'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ListeDestinataireColumn) = value
            End Set
        End Property
        Public Function IsListeDestinataireNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ListeDestinataireColumn)
        End Function
        ''' <summary>
        ''' Mail_De is a guarded String column, testable with IsMail_DeNull.
        ''' </summary>
        Public Property Mail_De() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.Mail_DeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Mail_De'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.Mail_DeColumn) = value
            End Set
        End Property
        Public Function IsMail_DeNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.Mail_DeColumn)
        End Function
        ''' <summary>
        ''' MessageID is stored as a String. DBNull is rethrown as StrongTypingException naming
        ''' MessageID.
        ''' </summary>
        Public Property MessageID() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.MessageIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''MessageID'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.MessageIDColumn) = value
            End Set
        End Property
        Public Function IsMessageIDNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.MessageIDColumn)
        End Function
        ''' <summary>
        ''' This Uidl column may be DBNull, which IsUidlNull detects. The getter throws in that
        ''' case.
        ''' </summary>
        Public Property Uidl() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.UidlColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Uidl'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.UidlColumn) = value
            End Set
        End Property
        Public Function IsUidlNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.UidlColumn)
        End Function
        ''' <summary>
        ''' RelatedContent is a guarded Boolean, testable with IsRelatedContentNull.
        ''' </summary>
        Public Property RelatedContent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.RelatedContentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''RelatedContent'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.RelatedContentColumn) = value
            End Set
        End Property
        Public Function IsRelatedContentNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.RelatedContentColumn)
        End Function
        ''' <summary>
        ''' MailEnvoi is a guarded Boolean, so an unset value throws rather than reading as False.
        ''' </summary>
        Public Property MailEnvoi() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.MailEnvoiColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''MailEnvoi'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.MailEnvoiColumn) = value
            End Set
        End Property
        Public Function IsMailEnvoiNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.MailEnvoiColumn)
        End Function
        ''' <summary>
        ''' IdClassement is a guarded Integer. A message with no filing value throws here, so test
        ''' IsIdClassementNull first. A value of 0 is a stored value, not a missing one.
        ''' </summary>
        Public Property IdClassement() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.IdClassementColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IdClassement'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.IdClassementColumn) = value
            End Set
        End Property
        Public Function IsIdClassementNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.IdClassementColumn)
        End Function
        ''' <summary>
        ''' ListeDestinataireCc is a guarded String, testable with IsListeDestinataireCcNull.
        ''' </summary>
        Public Property ListeDestinataireCc() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ListeDestinataireCcColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ListeDestinataireCc'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ListeDestinataireCcColumn) = value
            End Set
        End Property
        Public Function IsListeDestinataireCcNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ListeDestinataireCcColumn)
        End Function
        ''' <summary>
        ''' ListeDestinataireCci is a guarded String, testable with IsListeDestinataireCciNull.
        ''' </summary>
        Public Property ListeDestinataireCci() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ListeDestinataireCciColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''ListeDestinataireCci'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ListeDestinataireCciColumn) = value
            End Set
        End Property
        Public Function IsListeDestinataireCciNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ListeDestinataireCciColumn)
        End Function
        ''' <summary>
        ''' LoginDePlus is a separate guarded String beside LoginDe.
        ''' </summary>
        Public Property LoginDePlus() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.LoginDePlusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''LoginDePlus'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.LoginDePlusColumn) = value
            End Set
        End Property
        Public Function IsLoginDePlusNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.LoginDePlusColumn)
        End Function
        ''' <summary>
        ''' Brouillon is a guarded Boolean. DBNull throws StrongTypingException, and IsBrouillonNull
        ''' detects it.
        ''' </summary>
        Public Property Brouillon() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.BrouillonColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Brouillon'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.BrouillonColumn) = value
            End Set
        End Property
        Public Function IsBrouillonNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.BrouillonColumn)
        End Function
        ''' <summary>
        ''' Compte is a guarded String on the message. MESSAGE_CLASSEMENT, MESSAGE_REGLE and
        ''' MESSAGE_UIDL each have a String column of the same name.
        ''' </summary>
        Public Property Compte() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.CompteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Compte'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.CompteColumn) = value
            End Set
        End Property
        Public Function IsCompteNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.CompteColumn)
        End Function
        ''' <summary>
        ''' Imap is a guarded Boolean, testable with IsImapNull.
        ''' </summary>
        Public Property Imap() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ImapColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Imap'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ImapColumn) = value
            End Set
        End Property
        Public Function IsImapNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.ImapColumn)
        End Function
        ''' <summary>
        ''' AccuseLecture is a guarded Boolean, distinct from AccuseReception above.
        ''' </summary>
        Public Property AccuseLecture() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.AccuseLectureColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''AccuseLecture'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.AccuseLectureColumn) = value
            End Set
        End Property
        Public Function IsAccuseLectureNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.AccuseLectureColumn)
        End Function
        ''' <summary>
        ''' EstLu is a guarded Boolean, kept alongside the unguarded Integer MessageLu.
        ''' </summary>
        Public Property EstLu() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.EstLuColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''EstLu'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.EstLuColumn) = value
            End Set
        End Property
        Public Function IsEstLuNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.EstLuColumn)
        End Function
        ''' <summary>
        ''' TypeBody is a guarded Integer with no range check.
        ''' </summary>
        Public Property TypeBody() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.TypeBodyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypeBody'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.TypeBodyColumn) = value
            End Set
        End Property
        Public Function IsTypeBodyNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE.TypeBodyColumn)
        End Function
        ''' <summary>
        ''' Classement is a guarded String. No IsNull helper accompanies it, so a caller expecting
        ''' DBNull has to catch StrongTypingException or call IsNull on ClassementColumn.
        ''' </summary>
        Public Property Classement() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.ClassementColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Classement'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.ClassementColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' CalendrierRecu is a guarded String, with the same DBNull behaviour as Classement.
        ''' </summary>
        Public Property CalendrierRecu() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE.CalendrierRecuColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''CalendrierRecu'' dans la table ''MESSAGE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE.CalendrierRecuColumn) = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' Event-argument type carried by MESSAGERowChanging and passed to
    ''' MESSAGERowChangeEventHandler.
    ''' </summary>
    Public Class MESSAGERowChangeEvent
        Inherits Global.System.EventArgs
        Public Sub New(ByVal row As MESSAGERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
        End Sub
    End Class
    ''' <summary>
    ''' A handler receives the sender and a MESSAGERowChangeEvent, matching the event declared on
    ''' MESSAGEDataTable.
    ''' </summary>
    Public Delegate Sub MESSAGERowChangeEventHandler(ByVal sender As Object, ByVal e As MESSAGERowChangeEvent)
    Partial Public Class MESSAGE_CLASSEMENTDataTable
        ''' <summary>
        ''' Attaches a row created by NewMESSAGE_CLASSEMENTRow. A duplicate IdClassement, or an
        ''' unset Login, Libelle or IdParent, makes the add throw.
        ''' </summary>
        Public Overloads Sub AddMESSAGE_CLASSEMENTRow(ByVal row As MESSAGE_CLASSEMENTRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Uses the primary key on IdClassement declared in InitClass. It returns Nothing when no
        ''' row matches, for example a positive IdClassement in a table holding only locally added
        ''' rows.
        ''' </summary>
        Public Function FindByIdClassement(ByVal IdClassement As Integer) As MESSAGE_CLASSEMENTRow
            Return CType(Me.Rows.Find(New Object() {IdClassement}),MESSAGE_CLASSEMENTRow)
        End Function
        ''' <summary>
        ''' After the schema-only copy, InitVars rebinds the seven column fields to the clone's
        ''' columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MESSAGE_CLASSEMENTDataTable = CType(MyBase.Clone,MESSAGE_CLASSEMENTDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MESSAGE_CLASSEMENTDataTable()
        End Function
        ''' <summary>
        ''' Binds each column field by name. These names must match the ones used in InitClass, or
        ''' the field is left Nothing.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnIdClassement = MyBase.Columns("IdClassement")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnIdParent = MyBase.Columns("IdParent")
            Me.columnCompte = MyBase.Columns("Compte")
            Me.columnImap = MyBase.Columns("Imap")
            Me.columnOrdre = MyBase.Columns("Ordre")
        End Sub
        ''' <summary>
        ''' Builds the columns and makes IdClassement the primary key, as a read-only auto-number
        ''' counting -1, -2, -3 for rows added locally. Login, Libelle and IdParent are required,
        ''' while Compte, Imap and Ordre may stay DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnIdClassement = New Global.System.Data.DataColumn("IdClassement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdClassement)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnIdParent = New Global.System.Data.DataColumn("IdParent", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdParent)
            Me.columnCompte = New Global.System.Data.DataColumn("Compte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompte)
            Me.columnImap = New Global.System.Data.DataColumn("Imap", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImap)
            Me.columnOrdre = New Global.System.Data.DataColumn("Ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrdre)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIdClassement}, true))
            Me.columnIdClassement.AutoIncrement = true
            Me.columnIdClassement.AutoIncrementSeed = -1
            Me.columnIdClassement.AutoIncrementStep = -1
            Me.columnIdClassement.ReadOnly = true
            Me.columnIdClassement.AllowDBNull = false
            Me.columnIdClassement.Unique = true
            ' With these three columns non-null, a new row must have Login, Libelle and IdParent
            ' set before it can be added. Otherwise the add throws NoNullAllowedException.
            Me.columnLogin.AllowDBNull = false
            Me.columnLibelle.AllowDBNull = false
            Me.columnIdParent.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached, typed row with IdClassement already taken from the countdown. The
        ''' required columns still have to be filled before adding it.
        ''' </summary>
        Public Function NewMESSAGE_CLASSEMENTRow() As MESSAGE_CLASSEMENTRow
            Return CType(Me.NewRow,MESSAGE_CLASSEMENTRow)
        End Function
        ''' <summary>
        ''' Every row of MESSAGE_CLASSEMENT is built as a MESSAGE_CLASSEMENTRow, which the cast in
        ''' FindByIdClassement relies on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MESSAGE_CLASSEMENTRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MESSAGE_CLASSEMENTRow)
        End Function
    End Class
    Partial Public Class MESSAGE_CLASSEMENTRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached so that each property can reach its column through the typed
        ''' accessors.
        ''' </summary>
        Private tableMESSAGE_CLASSEMENT As MESSAGE_CLASSEMENTDataTable
        ''' <summary>
        ''' Rows are created only through NewRowFromBuilder. The cast holds because the builder
        ''' belongs to a MESSAGE_CLASSEMENTDataTable.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMESSAGE_CLASSEMENT = CType(Me.Table,MESSAGE_CLASSEMENTDataTable)
        End Sub
        ''' <summary>
        ''' Read without a guard because the key column is non-null. The setter fails once the row
        ''' is attached, because the column is read-only.
        ''' </summary>
        Public Property IdClassement() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE_CLASSEMENT.IdClassementColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.IdClassementColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Login is required by InitClass, so an attached row always has a value here, and the
        ''' getter has no DBNull guard.
        ''' </summary>
        Public Property Login() As String
            Get
                Return CType(Me(Me.tableMESSAGE_CLASSEMENT.LoginColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.LoginColumn) = value
            End Set
        End Property
        Public Property Libelle() As String
            Get
                Return CType(Me(Me.tableMESSAGE_CLASSEMENT.LibelleColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.LibelleColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' IdParent is required but has no uniqueness or reference check in this table, so any
        ''' Integer, including the row's own IdClassement, is accepted.
        ''' </summary>
        Public Property IdParent() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE_CLASSEMENT.IdParentColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.IdParentColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Compte may be DBNull. The getter then throws StrongTypingException, and no IsCompteNull
        ''' helper is declared for it.
        ''' </summary>
        Public Property Compte() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_CLASSEMENT.CompteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Compte'' dans la table ''MESSAGE_CLASSEMENT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.CompteColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Imap may be DBNull, and a row where it was never set throws on read.
        ''' </summary>
        Public Property Imap() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_CLASSEMENT.ImapColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Imap'' dans la table ''MESSAGE_CLASSEMENT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.ImapColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Ordre is nullable. IsOrdreNull tells the unset case apart from a stored 0.
        ''' </summary>
        Public Property Ordre() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_CLASSEMENT.OrdreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Ordre'' dans la table ''MESSAGE_CLASSEMENT'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_CLASSEMENT.OrdreColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when Ordre holds DBNull, the one state in which the Ordre getter throws.
        ''' </summary>
        Public Function IsOrdreNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE_CLASSEMENT.OrdreColumn)
        End Function
    End Class
    Partial Public Class MESSAGE_REGLEDataTable
        Inherits Global.System.Data.TypedTableBase(Of MESSAGE_REGLERow)
        ''' <summary>
        ''' Ten column fields, bound by InitClass at construction and rebound by InitVars after a
        ''' clone.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        Private columnCompte As Global.System.Data.DataColumn
        Private columnActive As Global.System.Data.DataColumn
        Private columnLibelle As Global.System.Data.DataColumn
        Private columnCondition As Global.System.Data.DataColumn
        Private columnCondition_SQL As Global.System.Data.DataColumn
        Private columnAction As Global.System.Data.DataColumn
        Private columnAction_Valeur As Global.System.Data.DataColumn
        Private columnOrdre As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds MESSAGE_REGLE with its columns and primary key complete before EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MESSAGE_REGLE"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        Public ReadOnly Property CompteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompte
            End Get
        End Property
        Public ReadOnly Property ActiveColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnActive
            End Get
        End Property
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property
        ''' <summary>
        ''' Condition and Condition_SQL are two separate String columns. This table stores both as
        ''' text and does not derive one from the other.
        ''' </summary>
        Public ReadOnly Property ConditionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCondition
            End Get
        End Property
        ''' <summary>
        ''' Condition_SQL holds text only, and nothing in this table checks or evaluates it.
        ''' </summary>
        Public ReadOnly Property Condition_SQLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCondition_SQL
            End Get
        End Property
        Public ReadOnly Property ActionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAction
            End Get
        End Property
        Public ReadOnly Property Action_ValeurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAction_Valeur
            End Get
        End Property
        Public ReadOnly Property OrdreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrdre
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As MESSAGE_REGLERow
            Get
                Return CType(Me.Rows(index),MESSAGE_REGLERow)
            End Get
        End Property
        Public Overloads Sub AddMESSAGE_REGLERow(ByVal row As MESSAGE_REGLERow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Looks up a rule through the primary key on Id. It returns Nothing when the Id is absent.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As MESSAGE_REGLERow
            Return CType(Me.Rows.Find(New Object() {Id}),MESSAGE_REGLERow)
        End Function
        ''' <summary>
        ''' InitVars rebinds the ten column fields so that typed access on the clone reads the
        ''' clone's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MESSAGE_REGLEDataTable = CType(MyBase.Clone,MESSAGE_REGLEDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MESSAGE_REGLEDataTable()
        End Function
        ''' <summary>
        ''' Binds every field by its column name, which must stay identical to the name used in
        ''' InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnLogin = MyBase.Columns("Login")
            Me.columnCompte = MyBase.Columns("Compte")
            Me.columnActive = MyBase.Columns("Active")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnCondition = MyBase.Columns("Condition")
            Me.columnCondition_SQL = MyBase.Columns("Condition_SQL")
            Me.columnAction = MyBase.Columns("Action")
            Me.columnAction_Valeur = MyBase.Columns("Action_Valeur")
            Me.columnOrdre = MyBase.Columns("Ordre")
        End Sub
        ''' <summary>
        ''' Builds the columns and makes Id the primary key, counting -1, -2, … for local rows.
        ''' Login, Compte, Active and Libelle are required, and the other columns may be DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.columnCompte = New Global.System.Data.DataColumn("Compte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompte)
            Me.columnActive = New Global.System.Data.DataColumn("Active", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnActive)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnCondition = New Global.System.Data.DataColumn("Condition", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCondition)
            Me.columnCondition_SQL = New Global.System.Data.DataColumn("Condition_SQL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCondition_SQL)
            Me.columnAction = New Global.System.Data.DataColumn("Action", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAction)
            Me.columnAction_Valeur = New Global.System.Data.DataColumn("Action_Valeur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAction_Valeur)
            Me.columnOrdre = New Global.System.Data.DataColumn("Ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrdre)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' These four non-null rules mean a new rule row must have Login, Compte, Active and
            ' Libelle set before it is added. A missing one throws NoNullAllowedException.
            Me.columnLogin.AllowDBNull = false
            Me.columnCompte.AllowDBNull = false
            Me.columnActive.AllowDBNull = false
            Me.columnLibelle.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached MESSAGE_REGLERow whose Id has already been taken from the countdown.
        ''' The four required columns still have to be filled.
        ''' </summary>
        Public Function NewMESSAGE_REGLERow() As MESSAGE_REGLERow
            Return CType(Me.NewRow,MESSAGE_REGLERow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MESSAGE_REGLERow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MESSAGE_REGLERow)
        End Function
    End Class
    Partial Public Class MESSAGE_REGLERow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached so that each property can reach its column directly.
        ''' </summary>
        Private tableMESSAGE_REGLE As MESSAGE_REGLEDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMESSAGE_REGLE = CType(Me.Table,MESSAGE_REGLEDataTable)
        End Sub
        ''' <summary>
        ''' Id is read without a guard because it is non-null. It cannot be reassigned once the row
        ''' is attached, because the column is read-only.
        ''' </summary>
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE_REGLE.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.IdColumn) = value
            End Set
        End Property
        Public Property Login() As String
            Get
                Return CType(Me(Me.tableMESSAGE_REGLE.LoginColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.LoginColumn) = value
            End Set
        End Property
        Public Property Compte() As String
            Get
                Return CType(Me(Me.tableMESSAGE_REGLE.CompteColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.CompteColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Active is a required Boolean, so attached rows always hold True or False here and the
        ''' getter has no guard.
        ''' </summary>
        Public Property Active() As Boolean
            Get
                Return CType(Me(Me.tableMESSAGE_REGLE.ActiveColumn),Boolean)
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.ActiveColumn) = value
            End Set
        End Property
        Public Property Libelle() As String
            Get
                Return CType(Me(Me.tableMESSAGE_REGLE.LibelleColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.LibelleColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Condition may be DBNull, which this getter turns into a StrongTypingException naming
        ''' Condition.
        ''' </summary>
        Public Property Condition() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_REGLE.ConditionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Condition'' dans la table ''MESSAGE_REGLE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.ConditionColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Condition_SQL may be DBNull. The getter throws in that case.
        ''' </summary>
        Public Property Condition_SQL() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_REGLE.Condition_SQLColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Condition_SQL'' dans la table ''MESSAGE_REGLE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.Condition_SQLColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Action is an optional Integer. A row where it was never set throws StrongTypingException
        ''' on read.
        ''' </summary>
        Public Property Action() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_REGLE.ActionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Action'' dans la table ''MESSAGE_REGLE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.ActionColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Action_Valeur is the one optional rule column with both IsNull and SetNull helpers.
        ''' </summary>
        Public Property Action_Valeur() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_REGLE.Action_ValeurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Action_Valeur'' dans la table ''MESSAGE_REGLE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.Action_ValeurColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when Action_Valeur is DBNull, so callers can skip it instead of catching
        ''' the exception.
        ''' </summary>
        Public Function IsAction_ValeurNull() As Boolean
            Return Me.IsNull(Me.tableMESSAGE_REGLE.Action_ValeurColumn)
        End Function
        ''' <summary>
        ''' Writes DBNull into Action_Valeur. After that, IsAction_ValeurNull returns True and the
        ''' getter throws.
        ''' </summary>
        Public Sub SetAction_ValeurNull()
            Me(Me.tableMESSAGE_REGLE.Action_ValeurColumn) = Global.System.Convert.DBNull
        End Sub
        ''' <summary>
        ''' Ordre is an optional Integer. DBNull raises StrongTypingException on read.
        ''' </summary>
        Public Property Ordre() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_REGLE.OrdreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Ordre'' dans la table ''MESSAGE_REGLE'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_REGLE.OrdreColumn) = value
            End Set
        End Property
    End Class
    Partial Public Class FICHIERDataTable
        Inherits Global.System.Data.TypedTableBase(Of FICHIERRow)
        ''' <summary>
        ''' Eight column fields for FICHIER, set by InitClass and rebound by InitVars after cloning.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnIdMessage As Global.System.Data.DataColumn
        Private columnLibelle As Global.System.Data.DataColumn
        Private columnExtension As Global.System.Data.DataColumn
        Private columnData As Global.System.Data.DataColumn
        Private columnIsCompressed As Global.System.Data.DataColumn
        Private columnTypePJ As Global.System.Data.DataColumn
        Private columnRelatedID As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds the FICHIER table with its columns and primary key in place before EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "FICHIER"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        Public ReadOnly Property IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId
            End Get
        End Property
        Public ReadOnly Property IdMessageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdMessage
            End Get
        End Property
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property
        Public ReadOnly Property ExtensionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExtension
            End Get
        End Property
        ''' <summary>
        ''' This property is named DataColumn, and it compiles because the type is always written
        ''' with its full Global.System.Data path in these files.
        ''' </summary>
        Public ReadOnly Property DataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnData
            End Get
        End Property
        Public ReadOnly Property IsCompressedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsCompressed
            End Get
        End Property
        Public ReadOnly Property TypePJColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypePJ
            End Get
        End Property
        Public ReadOnly Property RelatedIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRelatedID
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As FICHIERRow
            Get
                Return CType(Me.Rows(index),FICHIERRow)
            End Get
        End Property
        Public Overloads Sub AddFICHIERRow(ByVal row As FICHIERRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Looks up a file row through the primary key on Id. It returns Nothing when no row has
        ''' that Id.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As FICHIERRow
            Return CType(Me.Rows.Find(New Object() {Id}),FICHIERRow)
        End Function
        ''' <summary>
        ''' InitVars points the eight fields at the clone's own columns after the schema copy.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FICHIERDataTable = CType(MyBase.Clone,FICHIERDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FICHIERDataTable()
        End Function
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnIdMessage = MyBase.Columns("IdMessage")
            Me.columnLibelle = MyBase.Columns("Libelle")
            Me.columnExtension = MyBase.Columns("Extension")
            Me.columnData = MyBase.Columns("Data")
            Me.columnIsCompressed = MyBase.Columns("IsCompressed")
            Me.columnTypePJ = MyBase.Columns("TypePJ")
            Me.columnRelatedID = MyBase.Columns("RelatedID")
        End Sub
        ''' <summary>
        ''' Builds the columns and makes Id the primary key (-1, -2, … for local rows). IdMessage is
        ''' required, and the remaining columns may be DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            ' IdMessage is a Long, matching the Long Id of MESSAGE, so any message Id fits without
            ' overflow.
            Me.columnIdMessage = New Global.System.Data.DataColumn("IdMessage", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdMessage)
            Me.columnLibelle = New Global.System.Data.DataColumn("Libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLibelle)
            Me.columnExtension = New Global.System.Data.DataColumn("Extension", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExtension)
            ' Data holds a byte array. The table does not record whether those bytes are
            ' compressed; that flag lives in IsCompressed beside it.
            Me.columnData = New Global.System.Data.DataColumn("Data", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnData)
            Me.columnIsCompressed = New Global.System.Data.DataColumn("IsCompressed", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCompressed)
            Me.columnTypePJ = New Global.System.Data.DataColumn("TypePJ", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypePJ)
            Me.columnRelatedID = New Global.System.Data.DataColumn("RelatedID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRelatedID)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' A file row cannot be added until IdMessage is set. Otherwise the add throws
            ' NoNullAllowedException.
            Me.columnIdMessage.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached FICHIERRow whose Id has already been taken from the countdown.
        ''' IdMessage must be set before adding it.
        ''' </summary>
        Public Function NewFICHIERRow() As FICHIERRow
            Return CType(Me.NewRow,FICHIERRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FICHIERRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FICHIERRow)
        End Function
    End Class
    Partial Public Class FICHIERRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached for the typed column lookups.
        ''' </summary>
        Private tableFICHIER As FICHIERDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFICHIER = CType(Me.Table,FICHIERDataTable)
        End Sub
        Public Property Id() As Integer
            Get
                Return CType(Me(Me.tableFICHIER.IdColumn),Integer)
            End Get
            Set
                Me(Me.tableFICHIER.IdColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' IdMessage is unguarded because the column is non-null on attached rows.
        ''' </summary>
        Public Property IdMessage() As Long
            Get
                Return CType(Me(Me.tableFICHIER.IdMessageColumn),Long)
            End Get
            Set
                Me(Me.tableFICHIER.IdMessageColumn) = value
            End Set
        End Property
        Public Property Libelle() As String
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.LibelleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Libelle'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.LibelleColumn) = value
            End Set
        End Property
        Public Property Extension() As String
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.ExtensionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Extension'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.ExtensionColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Data returns the stored array as is. When the column is DBNull, the cast fails and
        ''' becomes a StrongTypingException, so an absent payload cannot be read as an empty array.
        ''' </summary>
        Public Property Data() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.DataColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Data'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.DataColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' IsCompressed may be DBNull, and IsIsCompressedNull detects that before a read would
        ''' throw.
        ''' </summary>
        Public Property IsCompressed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.IsCompressedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''IsCompressed'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.IsCompressedColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when IsCompressed holds DBNull, the case in which the IsCompressed getter
        ''' throws.
        ''' </summary>
        Public Function IsIsCompressedNull() As Boolean
            Return Me.IsNull(Me.tableFICHIER.IsCompressedColumn)
        End Function
        ''' <summary>
        ''' TypePJ is a guarded Boolean. A row where it was never set throws on read.
        ''' </summary>
        Public Property TypePJ() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.TypePJColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''TypePJ'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.TypePJColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' RelatedID is a guarded String, testable with IsRelatedIDNull.
        ''' </summary>
        Public Property RelatedID() As String
            Get
                Try 
                    Return CType(Me(Me.tableFICHIER.RelatedIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''RelatedID'' dans la table ''FICHIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFICHIER.RelatedIDColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Returns True when RelatedID holds DBNull.
        ''' </summary>
        Public Function IsRelatedIDNull() As Boolean
            Return Me.IsNull(Me.tableFICHIER.RelatedIDColumn)
        End Function
    End Class
    Partial Public Class MESSAGE_UIDLDataTable
        Inherits Global.System.Data.TypedTableBase(Of MESSAGE_UIDLRow)
        ''' <summary>
        ''' Four column fields. columnId backs the primary key used by FindById, and all four are
        ''' rebound after cloning.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnUidl As Global.System.Data.DataColumn
        Private columnCompte As Global.System.Data.DataColumn
        Private columnLogin As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds MESSAGE_UIDL, the table name the DataSet's InitVars looks up.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MESSAGE_UIDL"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Returns the Uidl column, which InitClass declares non-null.
        ''' </summary>
        Public ReadOnly Property UidlColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUidl
            End Get
        End Property
        Public ReadOnly Property CompteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompte
            End Get
        End Property
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As MESSAGE_UIDLRow
            Get
                Return CType(Me.Rows(index),MESSAGE_UIDLRow)
            End Get
        End Property
        Public Overloads Sub AddMESSAGE_UIDLRow(ByVal row As MESSAGE_UIDLRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Looks up a row through the primary key on Id. It returns Nothing when the Id is absent.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As MESSAGE_UIDLRow
            Return CType(Me.Rows.Find(New Object() {Id}),MESSAGE_UIDLRow)
        End Function
        ''' <summary>
        ''' InitVars rebinds the four fields to the clone's columns after the schema copy.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MESSAGE_UIDLDataTable = CType(MyBase.Clone,MESSAGE_UIDLDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MESSAGE_UIDLDataTable()
        End Function
        ''' <summary>
        ''' Binds each field by column name, and these names must match InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnUidl = MyBase.Columns("Uidl")
            Me.columnCompte = MyBase.Columns("Compte")
            Me.columnLogin = MyBase.Columns("Login")
        End Sub
        ''' <summary>
        ''' Builds the columns and makes Id the primary key, counting down from -1. Uidl is
        ''' required, while Compte and Login may be DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnUidl = New Global.System.Data.DataColumn("Uidl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUidl)
            Me.columnCompte = New Global.System.Data.DataColumn("Compte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompte)
            Me.columnLogin = New Global.System.Data.DataColumn("Login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLogin)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' Uidl is required, so a row without one cannot be added. The unique constraint covers
            ' only Id, not Uidl.
            Me.columnUidl.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached MESSAGE_UIDLRow with Id already taken from the countdown. Uidl must
        ''' be filled before adding it.
        ''' </summary>
        Public Function NewMESSAGE_UIDLRow() As MESSAGE_UIDLRow
            Return CType(Me.NewRow,MESSAGE_UIDLRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MESSAGE_UIDLRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MESSAGE_UIDLRow)
        End Function
    End Class
    Partial Public Class MESSAGE_UIDLRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached so each property can reach its column.
        ''' </summary>
        Private tableMESSAGE_UIDL As MESSAGE_UIDLDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMESSAGE_UIDL = CType(Me.Table,MESSAGE_UIDLDataTable)
        End Sub
        ''' <summary>
        ''' Uidl is unguarded because the column is non-null on attached rows.
        ''' </summary>
        Public Property Uidl() As String
            Get
                Return CType(Me(Me.tableMESSAGE_UIDL.UidlColumn),String)
            End Get
            Set
                Me(Me.tableMESSAGE_UIDL.UidlColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Compte may be DBNull. The getter then throws StrongTypingException naming MESSAGE_UIDL.
        ''' </summary>
        Public Property Compte() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_UIDL.CompteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Compte'' dans la table ''MESSAGE_UIDL'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_UIDL.CompteColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Login may be DBNull, with the same StrongTypingException behaviour as Compte.
        ''' </summary>
        Public Property Login() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_UIDL.LoginColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Login'' dans la table ''MESSAGE_UIDL'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_UIDL.LoginColumn) = value
            End Set
        End Property
    End Class
    Partial Public Class MESSAGE_CALENDRIERDataTable
        Inherits Global.System.Data.TypedTableBase(Of MESSAGE_CALENDRIERRow)
        ''' <summary>
        ''' Three column fields, with columnId as the primary key. All three are rebound after
        ''' cloning.
        ''' </summary>
        Private columnId As Global.System.Data.DataColumn
        Private columnId_Calendrier As Global.System.Data.DataColumn
        Private columnUid As Global.System.Data.DataColumn
        ''' <summary>
        ''' Builds MESSAGE_CALENDRIER, the last table InitClass adds to the DataSet.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "MESSAGE_CALENDRIER"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Returns the Id_Calendrier column, which InitClass makes non-null.
        ''' </summary>
        Public ReadOnly Property Id_CalendrierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Calendrier
            End Get
        End Property
        Public ReadOnly Property UidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUid
            End Get
        End Property
        <Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        Public Default ReadOnly Property Item(ByVal index As Integer) As MESSAGE_CALENDRIERRow
            Get
                Return CType(Me.Rows(index),MESSAGE_CALENDRIERRow)
            End Get
        End Property
        Public Overloads Sub AddMESSAGE_CALENDRIERRow(ByVal row As MESSAGE_CALENDRIERRow)
            Me.Rows.Add(row)
        End Sub
        ''' <summary>
        ''' Looks up a row through the primary key on Id. It returns Nothing when the key is absent.
        ''' </summary>
        Public Function FindById(ByVal Id As Integer) As MESSAGE_CALENDRIERRow
            Return CType(Me.Rows.Find(New Object() {Id}),MESSAGE_CALENDRIERRow)
        End Function
        ''' <summary>
        ''' After the schema copy, InitVars rebinds the three fields to the clone's columns.
        ''' </summary>
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MESSAGE_CALENDRIERDataTable = CType(MyBase.Clone,MESSAGE_CALENDRIERDataTable)
            cln.InitVars
            Return cln
        End Function
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MESSAGE_CALENDRIERDataTable()
        End Function
        ''' <summary>
        ''' Binds the fields by column name, which must match InitClass.
        ''' </summary>
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnId_Calendrier = MyBase.Columns("Id_Calendrier")
            Me.columnUid = MyBase.Columns("Uid")
        End Sub
        ''' <summary>
        ''' Builds the columns and makes Id the primary key (-1, -2, … for local rows).
        ''' Id_Calendrier is required, and Uid may be DBNull.
        ''' </summary>
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnId_Calendrier = New Global.System.Data.DataColumn("Id_Calendrier", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Calendrier)
            Me.columnUid = New Global.System.Data.DataColumn("Uid", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUid)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.ReadOnly = true
            Me.columnId.AllowDBNull = false
            Me.columnId.Unique = true
            ' Without an Id_Calendrier value, adding the row throws NoNullAllowedException.
            Me.columnId_Calendrier.AllowDBNull = false
        End Sub
        ''' <summary>
        ''' Returns a detached MESSAGE_CALENDRIERRow whose Id has already been taken from the
        ''' countdown. Id_Calendrier must be set before adding it.
        ''' </summary>
        Public Function NewMESSAGE_CALENDRIERRow() As MESSAGE_CALENDRIERRow
            Return CType(Me.NewRow,MESSAGE_CALENDRIERRow)
        End Function
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MESSAGE_CALENDRIERRow(builder)
        End Function
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MESSAGE_CALENDRIERRow)
        End Function
    End Class
    Partial Public Class MESSAGE_CALENDRIERRow
        Inherits Global.System.Data.DataRow
        ''' <summary>
        ''' The owning table, cached for the two typed properties below.
        ''' </summary>
        Private tableMESSAGE_CALENDRIER As MESSAGE_CALENDRIERDataTable
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMESSAGE_CALENDRIER = CType(Me.Table,MESSAGE_CALENDRIERDataTable)
        End Sub
        ''' <summary>
        ''' Id_Calendrier is unguarded because its column is non-null on attached rows.
        ''' </summary>
        Public Property Id_Calendrier() As Integer
            Get
                Return CType(Me(Me.tableMESSAGE_CALENDRIER.Id_CalendrierColumn),Integer)
            End Get
            Set
                Me(Me.tableMESSAGE_CALENDRIER.Id_CalendrierColumn) = value
            End Set
        End Property
        ''' <summary>
        ''' Uid may be DBNull. The getter then throws StrongTypingException naming Uid and
        ''' MESSAGE_CALENDRIER.
        ''' </summary>
        Public Property Uid() As String
            Get
                Try 
                    Return CType(Me(Me.tableMESSAGE_CALENDRIER.UidColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne ''Uid'' dans la table ''MESSAGE_CALENDRIER'' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableMESSAGE_CALENDRIER.UidColumn) = value
            End Set
        End Property
    End Class
End Class
