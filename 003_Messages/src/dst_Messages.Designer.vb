Option Strict Off
Option Explicit On

Partial Public Class dst_Messages
    Inherits Global.System.Data.DataSet
    
    Partial Public Class MESSAGEDataTable
        Inherits Global.System.Data.TypedTableBase(Of MESSAGERow)
        
        Private columnId As Global.System.Data.DataColumn
        
        Private columnDateAjout As Global.System.Data.DataColumn
        
        Private columnMessageLu As Global.System.Data.DataColumn
        
        Private columnAccuseReception As Global.System.Data.DataColumn
        
        Private columnFlag As Global.System.Data.DataColumn
        
        Private columnDateReception As Global.System.Data.DataColumn
        
        Private columnObjet As Global.System.Data.DataColumn
        
        Private columnMessage As Global.System.Data.DataColumn
        
        Private columnImportance As Global.System.Data.DataColumn
        
        Private columnPieceJointe As Global.System.Data.DataColumn
        
        Private columnIdAffaire As Global.System.Data.DataColumn
        
        Private columnIdContact As Global.System.Data.DataColumn
        
        Private columnLoginA As Global.System.Data.DataColumn
        
        Private columnLoginDe As Global.System.Data.DataColumn
        
        Private columnMessageInterne As Global.System.Data.DataColumn
        
        Private columnContenuCharge As Global.System.Data.DataColumn
        
        Private columnListeDestinataire As Global.System.Data.DataColumn
        
        Private columnMail_De As Global.System.Data.DataColumn
        
        Private columnMessageID As Global.System.Data.DataColumn
        
        Private columnUidl As Global.System.Data.DataColumn
        
        Private columnRelatedContent As Global.System.Data.DataColumn
        
        Private columnMailEnvoi As Global.System.Data.DataColumn
        
        Private columnIdClassement As Global.System.Data.DataColumn
        
        Private columnListeDestinataireCc As Global.System.Data.DataColumn
        
        Private columnListeDestinataireCci As Global.System.Data.DataColumn
        
        Private columnLoginDePlus As Global.System.Data.DataColumn
        
        Private columnBrouillon As Global.System.Data.DataColumn
        
        Private columnCompte As Global.System.Data.DataColumn
        
        Private columnImap As Global.System.Data.DataColumn
        
        Private columnAccuseLecture As Global.System.Data.DataColumn
        
        Private columnEstLu As Global.System.Data.DataColumn
        
        Private columnTypeBody As Global.System.Data.DataColumn
        
        Private columnClassement As Global.System.Data.DataColumn
        
        Private columnDateReponse As Global.System.Data.DataColumn
        
        Private columnIdCalendrier As Global.System.Data.DataColumn
        
        Private columnCalendrierRecu As Global.System.Data.DataColumn
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event MESSAGERowChanged As MESSAGERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event MESSAGERowDeleting As MESSAGERowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event MESSAGERowDeleted As MESSAGERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddMESSAGERow(ByVal row As MESSAGERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddMESSAGERow( _
                    ByVal DateAjout As Date,  _
                    ByVal MessageLu As Integer,  _
                    ByVal AccuseReception As Boolean,  _
                    ByVal Flag As Integer,  _
                    ByVal DateReception As Date,  _
                    ByVal Objet As String,  _
                    ByVal Message As String,  _
                    ByVal Importance As Integer,  _
                    ByVal PieceJointe As Boolean,  _
                    ByVal IdAffaire As Integer,  _
                    ByVal IdContact As Integer,  _
                    ByVal LoginA As String,  _
                    ByVal LoginDe As String,  _
                    ByVal MessageInterne As Boolean,  _
                    ByVal ContenuCharge As Boolean,  _
                    ByVal ListeDestinataire As String,  _
                    ByVal Mail_De As String,  _
                    ByVal MessageID As String,  _
                    ByVal Uidl As String,  _
                    ByVal RelatedContent As Boolean,  _
                    ByVal MailEnvoi As Boolean,  _
                    ByVal IdClassement As Integer,  _
                    ByVal ListeDestinataireCc As String,  _
                    ByVal ListeDestinataireCci As String,  _
                    ByVal LoginDePlus As String,  _
                    ByVal Brouillon As Boolean,  _
                    ByVal Compte As String,  _
                    ByVal Imap As Boolean,  _
                    ByVal AccuseLecture As Boolean,  _
                    ByVal EstLu As Boolean,  _
                    ByVal TypeBody As Integer,  _
                    ByVal Classement As String,  _
                    ByVal DateReponse As Date,  _
                    ByVal IdCalendrier As Integer,  _
                    ByVal CalendrierRecu As String) As MESSAGERow
            Dim rowMESSAGERow As MESSAGERow = CType(Me.NewRow,MESSAGERow)
            Dim columnValuesArray() As Object = New Object() {Nothing, DateAjout, MessageLu, AccuseReception, Flag, DateReception, Objet, Message, Importance, PieceJointe, IdAffaire, IdContact, LoginA, LoginDe, MessageInterne, ContenuCharge, ListeDestinataire, Mail_De, MessageID, Uidl, RelatedContent, MailEnvoi, IdClassement, ListeDestinataireCc, ListeDestinataireCci, LoginDePlus, Brouillon, Compte, Imap, AccuseLecture, EstLu, TypeBody, Classement, DateReponse, IdCalendrier, CalendrierRecu}
            rowMESSAGERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowMESSAGERow)
            Return rowMESSAGERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindById(ByVal Id As Long) As MESSAGERow
            Return CType(Me.Rows.Find(New Object() {Id}),MESSAGERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MESSAGEDataTable = CType(MyBase.Clone,MESSAGEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MESSAGEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnId = MyBase.Columns("Id")
            Me.columnDateAjout = MyBase.Columns("DateAjout")
            Me.columnMessageLu = MyBase.Columns("MessageLu")
            Me.columnAccuseReception = MyBase.Columns("AccuseReception")
            Me.columnFlag = MyBase.Columns("Flag")
            Me.columnDateReception = MyBase.Columns("DateReception")
            Me.columnObjet = MyBase.Columns("Objet")
            Me.columnMessage = MyBase.Columns("Message")
            Me.columnImportance = MyBase.Columns("Importance")
            Me.columnPieceJointe = MyBase.Columns("PieceJointe")
            Me.columnIdAffaire = MyBase.Columns("IdAffaire")
            Me.columnIdContact = MyBase.Columns("IdContact")
            Me.columnLoginA = MyBase.Columns("LoginA")
            Me.columnLoginDe = MyBase.Columns("LoginDe")
            Me.columnMessageInterne = MyBase.Columns("MessageInterne")
            Me.columnContenuCharge = MyBase.Columns("ContenuCharge")
            Me.columnListeDestinataire = MyBase.Columns("ListeDestinataire")
            Me.columnMail_De = MyBase.Columns("Mail_De")
            Me.columnMessageID = MyBase.Columns("MessageID")
            Me.columnUidl = MyBase.Columns("Uidl")
            Me.columnRelatedContent = MyBase.Columns("RelatedContent")
            Me.columnMailEnvoi = MyBase.Columns("MailEnvoi")
            Me.columnIdClassement = MyBase.Columns("IdClassement")
            Me.columnListeDestinataireCc = MyBase.Columns("ListeDestinataireCc")
            Me.columnListeDestinataireCci = MyBase.Columns("ListeDestinataireCci")
            Me.columnLoginDePlus = MyBase.Columns("LoginDePlus")
            Me.columnBrouillon = MyBase.Columns("Brouillon")
            Me.columnCompte = MyBase.Columns("Compte")
            Me.columnImap = MyBase.Columns("Imap")
            Me.columnAccuseLecture = MyBase.Columns("AccuseLecture")
            Me.columnEstLu = MyBase.Columns("EstLu")
            Me.columnTypeBody = MyBase.Columns("TypeBody")
            Me.columnClassement = MyBase.Columns("Classement")
            Me.columnDateReponse = MyBase.Columns("DateReponse")
            Me.columnIdCalendrier = MyBase.Columns("IdCalendrier")
            Me.columnCalendrierRecu = MyBase.Columns("CalendrierRecu")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnId = New Global.System.Data.DataColumn("Id", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId)
            Me.columnDateAjout = New Global.System.Data.DataColumn("DateAjout", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateAjout)
            Me.columnMessageLu = New Global.System.Data.DataColumn("MessageLu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageLu)
            Me.columnAccuseReception = New Global.System.Data.DataColumn("AccuseReception", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccuseReception)
            Me.columnFlag = New Global.System.Data.DataColumn("Flag", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFlag)
            Me.columnDateReception = New Global.System.Data.DataColumn("DateReception", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateReception)
            Me.columnObjet = New Global.System.Data.DataColumn("Objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnObjet)
            Me.columnMessage = New Global.System.Data.DataColumn("Message", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessage)
            Me.columnImportance = New Global.System.Data.DataColumn("Importance", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImportance)
            Me.columnPieceJointe = New Global.System.Data.DataColumn("PieceJointe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPieceJointe)
            Me.columnIdAffaire = New Global.System.Data.DataColumn("IdAffaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdAffaire)
            Me.columnIdContact = New Global.System.Data.DataColumn("IdContact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdContact)
            Me.columnLoginA = New Global.System.Data.DataColumn("LoginA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginA)
            Me.columnLoginDe = New Global.System.Data.DataColumn("LoginDe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginDe)
            Me.columnMessageInterne = New Global.System.Data.DataColumn("MessageInterne", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageInterne)
            Me.columnContenuCharge = New Global.System.Data.DataColumn("ContenuCharge", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnContenuCharge)
            Me.columnListeDestinataire = New Global.System.Data.DataColumn("ListeDestinataire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnListeDestinataire)
            Me.columnMail_De = New Global.System.Data.DataColumn("Mail_De", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMail_De)
            Me.columnMessageID = New Global.System.Data.DataColumn("MessageID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMessageID)
            Me.columnUidl = New Global.System.Data.DataColumn("Uidl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUidl)
            Me.columnRelatedContent = New Global.System.Data.DataColumn("RelatedContent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRelatedContent)
            Me.columnMailEnvoi = New Global.System.Data.DataColumn("MailEnvoi", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMailEnvoi)
            Me.columnIdClassement = New Global.System.Data.DataColumn("IdClassement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdClassement)
            Me.columnListeDestinataireCc = New Global.System.Data.DataColumn("ListeDestinataireCc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnListeDestinataireCc)
            Me.columnListeDestinataireCci = New Global.System.Data.DataColumn("ListeDestinataireCci", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnListeDestinataireCci)
            Me.columnLoginDePlus = New Global.System.Data.DataColumn("LoginDePlus", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLoginDePlus)
            Me.columnBrouillon = New Global.System.Data.DataColumn("Brouillon", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrouillon)
            Me.columnCompte = New Global.System.Data.DataColumn("Compte", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCompte)
            Me.columnImap = New Global.System.Data.DataColumn("Imap", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImap)
            Me.columnAccuseLecture = New Global.System.Data.DataColumn("AccuseLecture", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAccuseLecture)
            Me.columnEstLu = New Global.System.Data.DataColumn("EstLu", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEstLu)
            Me.columnTypeBody = New Global.System.Data.DataColumn("TypeBody", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeBody)
            Me.columnClassement = New Global.System.Data.DataColumn("Classement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClassement)
            Me.columnDateReponse = New Global.System.Data.DataColumn("DateReponse", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateReponse)
            Me.columnIdCalendrier = New Global.System.Data.DataColumn("IdCalendrier", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdCalendrier)
            Me.columnCalendrierRecu = New Global.System.Data.DataColumn("CalendrierRecu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCalendrierRecu)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId}, true))
            Me.columnId.AutoIncrement = true
            Me.columnId.AutoIncrementSeed = -1
            Me.columnId.AutoIncrementStep = -1
            Me.columnId.AllowDBNull = false
            Me.columnId.ReadOnly = true
            Me.columnId.Unique = true
            Me.columnDateAjout.AllowDBNull = false
            Me.columnMessageLu.AllowDBNull = false
            Me.columnFlag.AllowDBNull = false
            Me.columnObjet.MaxLength = 200
            Me.columnMessage.MaxLength = 2147483647
            Me.columnLoginA.AllowDBNull = false
            Me.columnLoginA.MaxLength = 40
            Me.columnLoginDe.MaxLength = 2147483647
            Me.columnListeDestinataire.MaxLength = 2147483647
            Me.columnMail_De.MaxLength = 255
            Me.columnMessageID.MaxLength = 255
            Me.columnUidl.MaxLength = 255
            Me.columnListeDestinataireCc.MaxLength = 2147483647
            Me.columnListeDestinataireCci.MaxLength = 2147483647
            Me.columnLoginDePlus.MaxLength = 2147483647
            Me.columnCompte.MaxLength = 2147483647
            Me.columnClassement.MaxLength = 255
            Me.columnCalendrierRecu.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewMESSAGERow() As MESSAGERow
            Return CType(Me.NewRow,MESSAGERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MESSAGERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MESSAGERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.MESSAGERowChangedEvent) Is Nothing) Then
                RaiseEvent MESSAGERowChanged(Me, New MESSAGERowChangeEvent(CType(e.Row,MESSAGERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.MESSAGERowChangingEvent) Is Nothing) Then
                RaiseEvent MESSAGERowChanging(Me, New MESSAGERowChangeEvent(CType(e.Row,MESSAGERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.MESSAGERowDeletedEvent) Is Nothing) Then
                RaiseEvent MESSAGERowDeleted(Me, New MESSAGERowChangeEvent(CType(e.Row,MESSAGERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.MESSAGERowDeletingEvent) Is Nothing) Then
                RaiseEvent MESSAGERowDeleting(Me, New MESSAGERowChangeEvent(CType(e.Row,MESSAGERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveMESSAGERow(ByVal row As MESSAGERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dst_Messages = New dst_Messages()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "MESSAGEDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class MESSAGE_CLASSEMENTDataTable
        Inherits Global.System.Data.TypedTableBase(Of MESSAGE_CLASSEMENTRow)
        
        Private columnIdClassement As Global.System.Data.DataColumn
        
        Private columnLogin As Global.System.Data.DataColumn
        
        Private columnLibelle As Global.System.Data.DataColumn
        
        Private columnIdParent As Global.System.Data.DataColumn
        
        Private columnCompte As Global.System.Data.DataColumn
        
        Private columnImap As Global.System.Data.DataColumn
        
        Private columnOrdre As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "MESSAGE_CLASSEMENT"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property IdClassementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdClassement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LoginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLogin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property LibelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLibelle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property IdParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CompteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCompte
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property ImapColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImap
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property OrdreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrdre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As MESSAGE_CLASSEMENTRow
            Get
                Return CType(Me.Rows(index),MESSAGE_CLASSEMENTRow)
            End Get
        End Property
        
    End Class
    
End Class
