Namespace dst_MessagesTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class MESSAGETableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "MESSAGE"
            tableMapping.ColumnMappings.Add("Id", "Id")
            tableMapping.ColumnMappings.Add("DateAjout", "DateAjout")
            tableMapping.ColumnMappings.Add("MessageLu", "MessageLu")
            tableMapping.ColumnMappings.Add("AccuseReception", "AccuseReception")
            tableMapping.ColumnMappings.Add("Flag", "Flag")
            tableMapping.ColumnMappings.Add("DateReception", "DateReception")
            tableMapping.ColumnMappings.Add("Objet", "Objet")
            tableMapping.ColumnMappings.Add("Message", "Message")
            tableMapping.ColumnMappings.Add("Importance", "Importance")
            tableMapping.ColumnMappings.Add("PieceJointe", "PieceJointe")
            tableMapping.ColumnMappings.Add("IdAffaire", "IdAffaire")
            tableMapping.ColumnMappings.Add("IdContact", "IdContact")
            tableMapping.ColumnMappings.Add("LoginA", "LoginA")
            tableMapping.ColumnMappings.Add("LoginDe", "LoginDe")
            tableMapping.ColumnMappings.Add("MessageInterne", "MessageInterne")
            tableMapping.ColumnMappings.Add("ContenuCharge", "ContenuCharge")
            tableMapping.ColumnMappings.Add("ListeDestinataire", "ListeDestinataire")
            tableMapping.ColumnMappings.Add("Mail_De", "Mail_De")
            tableMapping.ColumnMappings.Add("MessageID", "MessageID")
            tableMapping.ColumnMappings.Add("Uidl", "Uidl")
            tableMapping.ColumnMappings.Add("RelatedContent", "RelatedContent")
            tableMapping.ColumnMappings.Add("MailEnvoi", "MailEnvoi")
            tableMapping.ColumnMappings.Add("IdClassement", "IdClassement")
            tableMapping.ColumnMappings.Add("ListeDestinataireCc", "ListeDestinataireCc")
            tableMapping.ColumnMappings.Add("ListeDestinataireCci", "ListeDestinataireCci")
            tableMapping.ColumnMappings.Add("LoginDePlus", "LoginDePlus")
            tableMapping.ColumnMappings.Add("Brouillon", "Brouillon")
            tableMapping.ColumnMappings.Add("Compte", "Compte")
            tableMapping.ColumnMappings.Add("Imap", "Imap")
            tableMapping.ColumnMappings.Add("AccuseLecture", "AccuseLecture")
            tableMapping.ColumnMappings.Add("EstLu", "EstLu")
            tableMapping.ColumnMappings.Add("TypeBody", "TypeBody")
            tableMapping.ColumnMappings.Add("Classement", "Classement")
            tableMapping.ColumnMappings.Add("DateReponse", "DateReponse")
            tableMapping.ColumnMappings.Add("IdCalendrier", "IdCalendrier")
            tableMapping.ColumnMappings.Add("CalendrierRecu", "CalendrierRecu")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[MESSAGE] WHERE (([Id] = @Original_Id) AND ([DateAjout] = @Orig"& _ 
                "inal_DateAjout) AND ([MessageLu] = @Original_MessageLu) AND ((@IsNull_AccuseRece"& _ 
                "ption = 1 AND [AccuseReception] IS NULL) OR ([AccuseReception] = @Original_Accus"& _ 
                "eReception)) AND ([Flag] = @Original_Flag) AND ((@IsNull_DateReception = 1 AND [D"& _ 
                "ateReception] IS NULL) OR ([DateReception] = @Original_DateReception)) AND ((@Is"& _ 
                "Null_Objet = 1 AND [Objet] IS NULL) OR ([Objet] = @Original_Objet)) AND ((@IsNu"& _ 
                "ll_Importance = 1 AND [Importance] IS NULL) OR ([Importance] = @Original_Importa"& _ 
                "nce)) AND ((@IsNull_PieceJointe = 1 AND [PieceJointe] IS NULL) OR ([PieceJointe]"& _ 
                " = @Original_PieceJointe)) AND ((@IsNull_IdAffaire = 1 AND [IdAffaire] IS NULL) "& _ 
                "OR ([IdAffaire] = @Original_IdAffaire)) AND ((@IsNull_IdContact = 1 AND [IdContact"& _ 
                "] IS NULL) OR ([IdContact] = @Original_IdContact)) AND ([LoginA] = @Original_Log"& _ 
                "inA) AND ((@IsNull_MessageInterne = 1 AND [MessageInterne] IS NULL) OR ([Message"& _ 
                "Interne] = @Original_MessageInterne)) AND ((@IsNull_ContenuCharge = 1 AND [Conten"& _ 
                "uCharge] IS NULL) OR ([ContenuCharge] = @Original_ContenuCharge)) AND ((@IsNull_"& _ 
                "Mail_De = 1 AND [Mail_De] IS NULL) OR ([Mail_De] = @Original_Mail_De)) AND ((@Is"& _ 
                "Null_MessageID = 1 AND [MessageID] IS NULL) OR ([MessageID] = @Original_Message"& _ 
                "ID)) AND ((@IsNull_Uidl = 1 AND [Uidl] IS NULL) OR ([Uidl] = @Original_Uidl)) AN"& _ 
                "D ((@IsNull_RelatedContent = 1 AND [RelatedContent] IS NULL) OR ([RelatedContent"& _ 
                "] = @Original_RelatedContent)) AND ((@IsNull_MailEnvoi = 1 AND [MailEnvoi] IS NU"& _ 
                "LL) OR ([MailEnvoi] = @Original_MailEnvoi)) AND ((@IsNull_IdClassement = 1 AND ["& _ 
                "IdClassement] IS NULL) OR ([IdClassement] = @Original_IdClassement)) AND ((@IsNu"& _ 
                "ll_Brouillon = 1 AND [Brouillon] IS NULL) OR ([Brouillon] = @Original_Brouillon)"& _ 
                ") AND ((@IsNull_Imap = 1 AND [Imap] IS NULL) OR ([Imap] = @Original_Imap)) AND ("& _ 
                "(@IsNull_AccuseLecture = 1 AND [AccuseLecture] IS NULL) OR ([AccuseLecture] = @O"& _ 
                "riginal_AccuseLecture)) AND ((@IsNull_EstLu = 1 AND [EstLu] IS NULL) OR ([EstLu]"& _ 
                " = @Original_EstLu)) AND ((@IsNull_TypeBody = 1 AND [TypeBody] IS NULL) OR ([Type"& _ 
                "Body] = @Original_TypeBody)) AND ((@IsNull_Classement = 1 AND [Classement] IS NU"& _ 
                "LL) OR ([Classement] = @Original_Classement)) AND ((@IsNull_DateReponse = 1 AND "& _ 
                "[DateReponse] IS NULL) OR ([DateReponse] = @Original_DateReponse)) AND ((@IsNull"& _ 
                "_IdCalendrier = 1 AND [IdCalendrier] IS NULL) OR ([IdCalendrier] = @Original_IdCa"& _ 
                "lendrier)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Id", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateAjout", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateAjout", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageLu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AccuseReception", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AccuseReception", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Flag", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Flag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateReception", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateReception", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Objet", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Objet", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PieceJointe", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PieceJointe", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LoginA", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MessageInterne", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageInterne", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ContenuCharge", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ContenuCharge", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Mail_De", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Mail_De", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MessageID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Uidl", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Uidl", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_RelatedContent", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_RelatedContent", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MailEnvoi", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MailEnvoi", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Brouillon", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Brouillon", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Imap", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Imap", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AccuseLecture", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AccuseLecture", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_EstLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EstLu", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Classement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Classement", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateReponse", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateReponse", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[MESSAGE] ([DateAjout], [MessageLu], [AccuseReception], [Flag],"& _ 
                " [DateReception], [Objet], [Message], [Importance], [PieceJointe], [IdAffaire], ["& _ 
                "IdContact], [LoginA], [LoginDe], [MessageInterne], [ContenuCharge], [ListeDestina"& _ 
                "taire], [Mail_De], [MessageID], [Uidl], [RelatedContent], [MailEnvoi], [IdClasse"& _ 
                "ment], [ListeDestinataireCc], [ListeDestinataireCci], [LoginDePlus], [Brouillon]"& _ 
                ", [Compte], [Imap], [AccuseLecture], [EstLu], [TypeBody], [Classement], [DateRep"& _ 
                "onse], [IdCalendrier], [CalendrierRecu]) VALUES (@DateAjout, @MessageLu, @Accuse"& _ 
                "Reception, @Flag, @DateReception, @Objet, @Message, @Importance, @PieceJointe, @"& _ 
                "IdAffaire, @IdContact, @LoginA, @LoginDe, @MessageInterne, @ContenuCharge, @List"& _ 
                "eDestinataire, @Mail_De, @MessageID, @Uidl, @RelatedContent, @MailEnvoi, @IdClas"& _ 
                "sement, @ListeDestinataireCc, @ListeDestinataireCci, @LoginDePlus, @Brouillon, @"& _ 
                "Compte, @Imap, @AccuseLecture, @EstLu, @TypeBody, @Classement, @DateReponse, @Id"& _ 
                "Calendrier, @CalendrierRecu);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT Id, DateAjout, MessageLu, AccuseReception, Fl"& _ 
                "ag, DateReception, Objet, Message, Importance, PieceJointe, IdAffaire, IdContact"& _ 
                ", LoginA, LoginDe, MessageInterne, ContenuCharge, ListeDestinataire, Mail_De, Me"& _ 
                "ssageID, Uidl, RelatedContent, MailEnvoi, IdClassement, ListeDestinataireCc, Lis"& _ 
                "teDestinataireCci, LoginDePlus, Brouillon, Compte, Imap, AccuseLecture, EstLu, Ty"& _ 
                "peBody, Classement, DateReponse, IdCalendrier, CalendrierRecu FROM MESSAGE WHERE"& _ 
                " (Id = SCOPE_IDENTITY())"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateAjout", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateAjout", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageLu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccuseReception", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Flag", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Flag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateReception", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Objet", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Message", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PieceJointe", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginA", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginDe", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginDe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageInterne", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContenuCharge", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataire", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataire", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Mail_De", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Uidl", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RelatedContent", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MailEnvoi", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataireCc", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataireCc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataireCci", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataireCci", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginDePlus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginDePlus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Brouillon", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Compte", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Compte", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Imap", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccuseLecture", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EstLu", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Classement", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateReponse", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CalendrierRecu", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "CalendrierRecu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[MESSAGE] SET [DateAjout] = @DateAjout, [MessageLu] = @MessageLu, [A"& _ 
                "ccuseReception] = @AccuseReception, [Flag] = @Flag, [DateReception] = @DateRecep"& _ 
                "tion, [Objet] = @Objet, [Message] = @Message, [Importance] = @Importance, [Piece"& _ 
                "Jointe] = @PieceJointe, [IdAffaire] = @IdAffaire, [IdContact] = @IdContact, [Log"& _ 
                "inA] = @LoginA, [LoginDe] = @LoginDe, [MessageInterne] = @MessageInterne, [Conte"& _ 
                "nuCharge] = @ContenuCharge, [ListeDestinataire] = @ListeDestinataire, [Mail_De] "& _ 
                "= @Mail_De, [MessageID] = @MessageID, [Uidl] = @Uidl, [RelatedContent] = @Relate"& _ 
                "dContent, [MailEnvoi] = @MailEnvoi, [IdClassement] = @IdClassement, [ListeDestina"& _ 
                "taireCc] = @ListeDestinataireCc, [ListeDestinataireCci] = @ListeDestinataireCci,"& _ 
                " [LoginDePlus] = @LoginDePlus, [Brouillon] = @Brouillon, [Compte] = @Compte, [Im"& _ 
                "ap] = @Imap, [AccuseLecture] = @AccuseLecture, [EstLu] = @EstLu, [TypeBody] = @Ty"& _ 
                "peBody, [Classement] = @Classement, [DateReponse] = @DateReponse, [IdCalendrier]"& _ 
                " = @IdCalendrier, [CalendrierRecu] = @CalendrierRecu WHERE (([Id] = @Original_Id"& _ 
                ") AND ([DateAjout] = @Original_DateAjout) AND ([MessageLu] = @Original_MessageLu)"& _ 
                " AND ((@IsNull_AccuseReception = 1 AND [AccuseReception] IS NULL) OR ([AccuseRec"& _ 
                "eption] = @Original_AccuseReception)) AND ([Flag] = @Original_Flag) AND ((@IsNul"& _ 
                "l_DateReception = 1 AND [DateReception] IS NULL) OR ([DateReception] = @Original"& _ 
                "_DateReception)) AND ((@IsNull_Objet = 1 AND [Objet] IS NULL) OR ([Objet] = @Ori"& _ 
                "ginal_Objet)) AND ((@IsNull_Importance = 1 AND [Importance] IS NULL) OR ([Import"& _ 
                "ance] = @Original_Importance)) AND ((@IsNull_PieceJointe = 1 AND [PieceJointe] I"& _ 
                "S NULL) OR ([PieceJointe] = @Original_PieceJointe)) AND ((@IsNull_IdAffaire = 1 "& _ 
                "AND [IdAffaire] IS NULL) OR ([IdAffaire] = @Original_IdAffaire)) AND ((@IsNull_Id"& _ 
                "Contact = 1 AND [IdContact] IS NULL) OR ([IdContact] = @Original_IdContact)) AND "& _ 
                "([LoginA] = @Original_LoginA) AND ((@IsNull_MessageInterne = 1 AND [MessageInter"& _ 
                "ne] IS NULL) OR ([MessageInterne] = @Original_MessageInterne)) AND ((@IsNull_Con"& _ 
                "tenuCharge = 1 AND [ContenuCharge] IS NULL) OR ([ContenuCharge] = @Original_Cont"& _ 
                "enuCharge)) AND ((@IsNull_Mail_De = 1 AND [Mail_De] IS NULL) OR ([Mail_De] = @Or"& _ 
                "iginal_Mail_De)) AND ((@IsNull_MessageID = 1 AND [MessageID] IS NULL) OR ([Messa"& _ 
                "geID] = @Original_MessageID)) AND ((@IsNull_Uidl = 1 AND [Uidl] IS NULL) OR ([Ui"& _ 
                "dl] = @Original_Uidl)) AND ((@IsNull_RelatedContent = 1 AND [RelatedContent] IS "& _ 
                "NULL) OR ([RelatedContent] = @Original_RelatedContent)) AND ((@IsNull_MailEnvoi "& _ 
                "= 1 AND [MailEnvoi] IS NULL) OR ([MailEnvoi] = @Original_MailEnvoi)) AND ((@IsNu"& _ 
                "ll_IdClassement = 1 AND [IdClassement] IS NULL) OR ([IdClassement] = @Original_I"& _ 
                "dClassement)) AND ((@IsNull_Brouillon = 1 AND [Brouillon] IS NULL) OR ([Brouillon"& _ 
                "] = @Original_Brouillon)) AND ((@IsNull_Imap = 1 AND [Imap] IS NULL) OR ([Imap] "& _ 
                "= @Original_Imap)) AND ((@IsNull_AccuseLecture = 1 AND [AccuseLecture] IS NULL) O"& _ 
                "R ([AccuseLecture] = @Original_AccuseLecture)) AND ((@IsNull_EstLu = 1 AND [EstL"& _ 
                "u] IS NULL) OR ([EstLu] = @Original_EstLu)) AND ((@IsNull_TypeBody = 1 AND [Type"& _ 
                "Body] IS NULL) OR ([TypeBody] = @Original_TypeBody)) AND ((@IsNull_Classement = "& _ 
                "1 AND [Classement] IS NULL) OR ([Classement] = @Original_Classement)) AND ((@IsN"& _ 
                "ull_DateReponse = 1 AND [DateReponse] IS NULL) OR ([DateReponse] = @Original_Dat"& _ 
                "eReponse)) AND ((@IsNull_IdCalendrier = 1 AND [IdCalendrier] IS NULL) OR ([IdCale"& _ 
                "ndrier] = @Original_IdCalendrier)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT Id, DateAjout, MessageLu, AccuseRece"& _ 
                "ption, Flag, DateReception, Objet, Message, Importance, PieceJointe, IdAffaire, "& _ 
                "IdContact, LoginA, LoginDe, MessageInterne, ContenuCharge, ListeDestinataire, Ma"& _ 
                "il_De, MessageID, Uidl, RelatedContent, MailEnvoi, IdClassement, ListeDestinatai"& _ 
                "reCc, ListeDestinataireCci, LoginDePlus, Brouillon, Compte, Imap, AccuseLecture,"& _ 
                " EstLu, TypeBody, Classement, DateReponse, IdCalendrier, CalendrierRecu FROM MESS"& _ 
                "AGE WHERE (Id = @Id)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateAjout", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateAjout", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageLu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccuseReception", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Flag", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Flag", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateReception", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Objet", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Message", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Message", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PieceJointe", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginA", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginDe", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginDe", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageInterne", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ContenuCharge", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataire", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataire", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Mail_De", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MessageID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Uidl", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@RelatedContent", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MailEnvoi", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataireCc", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataireCc", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ListeDestinataireCci", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ListeDestinataireCci", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LoginDePlus", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginDePlus", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Brouillon", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Compte", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Compte", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Imap", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AccuseLecture", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EstLu", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Classement", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DateReponse", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CalendrierRecu", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "CalendrierRecu", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Id", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Id", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateAjout", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateAjout", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageLu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AccuseReception", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AccuseReception", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseReception", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Flag", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Flag", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateReception", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateReception", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReception", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Objet", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Objet", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Objet", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Importance", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Importance", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_PieceJointe", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PieceJointe", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "PieceJointe", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdAffaire", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdAffaire", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdContact", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdContact", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LoginA", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "LoginA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MessageInterne", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageInterne", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageInterne", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_ContenuCharge", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ContenuCharge", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "ContenuCharge", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Mail_De", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Mail_De", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Mail_De", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MessageID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MessageID", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MessageID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Uidl", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Uidl", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Uidl", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_RelatedContent", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_RelatedContent", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "RelatedContent", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MailEnvoi", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MailEnvoi", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "MailEnvoi", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdClassement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdClassement", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Brouillon", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Brouillon", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Brouillon", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Imap", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Imap", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Imap", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_AccuseLecture", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AccuseLecture", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "AccuseLecture", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_EstLu", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EstLu", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "EstLu", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TypeBody", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "TypeBody", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_Classement", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_Classement", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Classement", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DateReponse", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DateReponse", Global.System.Data.SqlDbType.DateTime, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "DateReponse", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IdCalendrier", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "IdCalendrier", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Id", Global.System.Data.SqlDbType.BigInt, 8, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "Id", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.Messages.My.MySettings.Default.MESSAGE_ConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT Id, DateAjout, MessageLu, AccuseReception, Flag, DateReception, Objet, Mes"& _ 
                "sage, Importance, PieceJointe, IdAffaire, IdContact, LoginA, LoginDe, MessageInt"& _ 
                "erne, ContenuCharge, ListeDestinataire, Mail_De, MessageID, Uidl, RelatedContent"& _ 
                ", MailEnvoi, IdClassement, ListeDestinataireCc, ListeDestinataireCci, LoginDePlu"& _ 
                "s, Brouillon, Compte, Imap, AccuseLecture, EstLu, TypeBody, Classement, DateRepo"& _ 
                "nse, IdCalendrier, CalendrierRecu FROM dbo.MESSAGE"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As dst_Messages.MESSAGEDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As dst_Messages.MESSAGEDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As dst_Messages.MESSAGEDataTable = New dst_Messages.MESSAGEDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As dst_Messages.MESSAGEDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As dst_Messages) As Integer
            Return Me.Adapter.Update(dataSet, "MESSAGE")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_Id As Long, ByVal Original_DateAjout As Date, ByVal Original_MessageLu As Integer, ByVal Original_AccuseReception As Global.System.Nullable(Of Boolean), ByVal Original_Flag As Integer, ByVal Original_DateReception As Global.System.Nullable(Of Date), ByVal Original_Objet As String, ByVal Original_Importance As Global.System.Nullable(Of Integer), ByVal Original_PieceJointe As Global.System.Nullable(Of Boolean), ByVal Original_IdAffaire As Global.System.Nullable(Of Integer), ByVal Original_IdContact As Global.System.Nullable(Of Integer), ByVal Original_LoginA As String, ByVal Original_MessageInterne As Global.System.Nullable(Of Boolean), ByVal Original_ContenuCharge As Global.System.Nullable(Of Boolean), ByVal Original_Mail_De As String, ByVal Original_MessageID As String, ByVal Original_Uidl As String, ByVal Original_RelatedContent As Global.System.Nullable(Of Boolean), ByVal Original_MailEnvoi As Global.System.Nullable(Of Boolean), ByVal Original_IdClassement As Global.System.Nullable(Of Integer), ByVal Original_Brouillon As Global.System.Nullable(Of Boolean), ByVal Original_Imap As Global.System.Nullable(Of Boolean), ByVal Original_AccuseLecture As Global.System.Nullable(Of Boolean), ByVal Original_EstLu As Global.System.Nullable(Of Boolean), ByVal Original_TypeBody As Global.System.Nullable(Of Integer), ByVal Original_Classement As String, ByVal Original_DateReponse As Global.System.Nullable(Of Date), ByVal Original_IdCalendrier As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_Id,Long)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_DateAjout,Date)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_MessageLu,Integer)
            If (Original_AccuseReception.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_AccuseReception.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_Flag,Integer)
            If (Original_DateReception.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_DateReception.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (Original_Objet Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_Objet,String)
            End If
            If (Original_Importance.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_Importance.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (Original_PieceJointe.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_PieceJointe.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (Original_IdAffaire.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_IdAffaire.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (Original_IdContact.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_IdContact.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            If (Original_LoginA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LoginA")
            Else
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_LoginA,String)
            End If
            If (Original_MessageInterne.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(19).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_MessageInterne.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(19).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (Original_ContenuCharge.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(Original_ContenuCharge.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (Original_Mail_De Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(Original_Mail_De,String)
            End If
            If (Original_MessageID Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(25).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(25).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(26).Value = CType(Original_MessageID,String)
            End If
            If (Original_Uidl Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(27).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(27).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(28).Value = CType(Original_Uidl,String)
            End If
            If (Original_RelatedContent.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(29).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(30).Value = CType(Original_RelatedContent.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(29).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (Original_MailEnvoi.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(31).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(32).Value = CType(Original_MailEnvoi.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(31).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(32).Value = Global.System.DBNull.Value
            End If
            If (Original_IdClassement.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(33).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(34).Value = CType(Original_IdClassement.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(33).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (Original_Brouillon.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(35).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(36).Value = CType(Original_Brouillon.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(35).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(36).Value = Global.System.DBNull.Value
            End If
            If (Original_Imap.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(37).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(38).Value = CType(Original_Imap.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(37).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(38).Value = Global.System.DBNull.Value
            End If
            If (Original_AccuseLecture.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(39).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(40).Value = CType(Original_AccuseLecture.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(39).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            If (Original_EstLu.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(41).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(42).Value = CType(Original_EstLu.Value,Boolean)
            Else
                Me.Adapter.DeleteCommand.Parameters(41).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (Original_TypeBody.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(43).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(44).Value = CType(Original_TypeBody.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(43).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(44).Value = Global.System.DBNull.Value
            End If
            If (Original_Classement Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(45).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(45).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(46).Value = CType(Original_Classement,String)
            End If
            If (Original_DateReponse.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(47).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(48).Value = CType(Original_DateReponse.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(47).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(48).Value = Global.System.DBNull.Value
            End If
            If (Original_IdCalendrier.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(49).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(50).Value = CType(Original_IdCalendrier.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(49).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(50).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal DateAjout As Date, ByVal MessageLu As Integer, ByVal AccuseReception As Global.System.Nullable(Of Boolean), ByVal Flag As Integer, ByVal DateReception As Global.System.Nullable(Of Date), ByVal Objet As String, ByVal Message As String, ByVal Importance As Global.System.Nullable(Of Integer), ByVal PieceJointe As Global.System.Nullable(Of Boolean), ByVal IdAffaire As Global.System.Nullable(Of Integer), ByVal IdContact As Global.System.Nullable(Of Integer), ByVal LoginA As String, ByVal LoginDe As String, ByVal MessageInterne As Global.System.Nullable(Of Boolean), ByVal ContenuCharge As Global.System.Nullable(Of Boolean), ByVal ListeDestinataire As String, ByVal Mail_De As String, ByVal MessageID As String, ByVal Uidl As String, ByVal RelatedContent As Global.System.Nullable(Of Boolean), ByVal MailEnvoi As Global.System.Nullable(Of Boolean), ByVal IdClassement As Global.System.Nullable(Of Integer), ByVal ListeDestinataireCc As String, ByVal ListeDestinataireCci As String, ByVal LoginDePlus As String, ByVal Brouillon As Global.System.Nullable(Of Boolean), ByVal Compte As String, ByVal Imap As Global.System.Nullable(Of Boolean), ByVal AccuseLecture As Global.System.Nullable(Of Boolean), ByVal EstLu As Global.System.Nullable(Of Boolean), ByVal TypeBody As Global.System.Nullable(Of Integer), ByVal Classement As String, ByVal DateReponse As Global.System.Nullable(Of Date), ByVal IdCalendrier As Global.System.Nullable(Of Integer), ByVal CalendrierRecu As String) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(DateAjout,Date)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(MessageLu,Integer)
            If (AccuseReception.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(AccuseReception.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(Flag,Integer)
            If (DateReception.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(DateReception.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (Objet Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(Objet,String)
            End If
            If (Message Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(Message,String)
            End If
            If (Importance.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(Importance.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (PieceJointe.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(PieceJointe.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (IdAffaire.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(IdAffaire.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (IdContact.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(IdContact.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (LoginA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("LoginA")
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(LoginA,String)
            End If
            If (LoginDe Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(LoginDe,String)
            End If
            If (MessageInterne.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(MessageInterne.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (ContenuCharge.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(ContenuCharge.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (ListeDestinataire Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(ListeDestinataire,String)
            End If
            If (Mail_De Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(Mail_De,String)
            End If
            If (MessageID Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(MessageID,String)
            End If
            If (Uidl Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(Uidl,String)
            End If
            If (RelatedContent.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(RelatedContent.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (MailEnvoi.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(MailEnvoi.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (IdClassement.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(IdClassement.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (ListeDestinataireCc Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(ListeDestinataireCc,String)
            End If
            If (ListeDestinataireCci Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(ListeDestinataireCci,String)
            End If
            If (LoginDePlus Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(LoginDePlus,String)
            End If
            If (Brouillon.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(25).Value = CType(Brouillon.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(25).Value = Global.System.DBNull.Value
            End If
            If (Compte Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(Compte,String)
            End If
            If (Imap.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(Imap.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (AccuseLecture.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(28).Value = CType(AccuseLecture.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(28).Value = Global.System.DBNull.Value
            End If
            If (EstLu.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(29).Value = CType(EstLu.Value,Boolean)
            Else
                Me.Adapter.InsertCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            If (TypeBody.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(30).Value = CType(TypeBody.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (Classement Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(31).Value = CType(Classement,String)
            End If
            If (DateReponse.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(32).Value = CType(DateReponse.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(32).Value = Global.System.DBNull.Value
            End If
            If (IdCalendrier.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(33).Value = CType(IdCalendrier.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (CalendrierRecu Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(34).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(34).Value = CType(CalendrierRecu,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal DateAjout As Date, ByVal MessageLu As Integer, ByVal AccuseReception As Global.System.Nullable(Of Boolean), ByVal Flag As Integer, ByVal DateReception As Global.System.Nullable(Of Date), ByVal Objet As String, ByVal Message As String, ByVal Importance As Global.System.Nullable(Of Integer), ByVal PieceJointe As Global.System.Nullable(Of Boolean), ByVal IdAffaire As Global.System.Nullable(Of Integer), ByVal IdContact As Global.System.Nullable(Of Integer), ByVal LoginA As String, ByVal LoginDe As String, ByVal MessageInterne As Global.System.Nullable(Of Boolean), ByVal ContenuCharge As Global.System.Nullable(Of Boolean), ByVal ListeDestinataire As String, ByVal Mail_De As String, ByVal MessageID As String, ByVal Uidl As String, ByVal RelatedContent As Global.System.Nullable(Of Boolean), ByVal MailEnvoi As Global.System.Nullable(Of Boolean), ByVal IdClassement As Global.System.Nullable(Of Integer), ByVal ListeDestinataireCc As String, ByVal ListeDestinataireCci As String, ByVal LoginDePlus As String, ByVal Brouillon As Global.System.Nullable(Of Boolean), ByVal Compte As String, ByVal Imap As Global.System.Nullable(Of Boolean), ByVal AccuseLecture As Global.System.Nullable(Of Boolean), ByVal EstLu As Global.System.Nullable(Of Boolean), ByVal TypeBody As Global.System.Nullable(Of Integer), ByVal Classement As String, ByVal DateReponse As Global.System.Nullable(Of Date), ByVal IdCalendrier As Global.System.Nullable(Of Integer), ByVal CalendrierRecu As String, ByVal Original_Id As Long, ByVal Original_DateAjout As Date, ByVal Original_MessageLu As Integer, ByVal Original_AccuseReception As Global.System.Nullable(Of Boolean), ByVal Original_Flag As Integer, ByVal Original_DateReception As Global.System.Nullable(Of Date), ByVal Original_Objet As String, ByVal Original_Importance As Global.System.Nullable(Of Integer), ByVal Original_PieceJointe As Global.System.Nullable(Of Boolean), ByVal Original_IdAffaire As Global.System.Nullable(Of Integer), ByVal Original_IdContact As Global.System.Nullable(Of Integer), ByVal Original_LoginA As String, ByVal Original_MessageInterne As Global.System.Nullable(Of Boolean), ByVal Original_ContenuCharge As Global.System.Nullable(Of Boolean), ByVal Original_Mail_De As String, ByVal Original_MessageID As String, ByVal Original_Uidl As String, ByVal Original_RelatedContent As Global.System.Nullable(Of Boolean), ByVal Original_MailEnvoi As Global.System.Nullable(Of Boolean), ByVal Original_IdClassement As Global.System.Nullable(Of Integer), ByVal Original_Brouillon As Global.System.Nullable(Of Boolean), ByVal Original_Imap As Global.System.Nullable(Of Boolean), ByVal Original_AccuseLecture As Global.System.Nullable(Of Boolean), ByVal Original_EstLu As Global.System.Nullable(Of Boolean), ByVal Original_TypeBody As Global.System.Nullable(Of Integer), ByVal Original_Classement As String, ByVal Original_DateReponse As Global.System.Nullable(Of Date), ByVal Original_IdCalendrier As Global.System.Nullable(Of Integer), ByVal Id As Long) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(DateAjout,Date)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(MessageLu,Integer)
            If (AccuseReception.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(AccuseReception.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(Flag,Integer)
            If (DateReception.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(DateReception.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (Objet Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(Objet,String)
            End If
            If (Message Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Message,String)
            End If
            If (Importance.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Importance.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (PieceJointe.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(PieceJointe.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (IdAffaire.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(IdAffaire.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (IdContact.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(IdContact.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (LoginA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("LoginA")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(LoginA,String)
            End If
            If (LoginDe Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(LoginDe,String)
            End If
            If (MessageInterne.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(MessageInterne.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (ContenuCharge.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(ContenuCharge.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (ListeDestinataire Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(ListeDestinataire,String)
            End If
            If (Mail_De Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(Mail_De,String)
            End If
            If (MessageID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(MessageID,String)
            End If
            If (Uidl Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(Uidl,String)
            End If
            If (RelatedContent.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(RelatedContent.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            If (MailEnvoi.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(MailEnvoi.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            End If
            If (IdClassement.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(IdClassement.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (ListeDestinataireCc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(ListeDestinataireCc,String)
            End If
            If (ListeDestinataireCci Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(ListeDestinataireCci,String)
            End If
            If (LoginDePlus Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(LoginDePlus,String)
            End If
            If (Brouillon.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Brouillon.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            End If
            If (Compte Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Compte,String)
            End If
            If (Imap.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Imap.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (AccuseLecture.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(AccuseLecture.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            End If
            If (EstLu.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(EstLu.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            If (TypeBody.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(TypeBody.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (Classement Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Classement,String)
            End If
            If (DateReponse.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(DateReponse.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = Global.System.DBNull.Value
            End If
            If (IdCalendrier.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(IdCalendrier.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (CalendrierRecu Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(CalendrierRecu,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_Id,Long)
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_DateAjout,Date)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_MessageLu,Integer)
            If (Original_AccuseReception.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_AccuseReception.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_Flag,Integer)
            If (Original_DateReception.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_DateReception.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (Original_Objet Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Original_Objet,String)
            End If
            If (Original_Importance.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(Original_Importance.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(46).Value = Global.System.DBNull.Value
            End If
            If (Original_PieceJointe.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(Original_PieceJointe.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(48).Value = Global.System.DBNull.Value
            End If
            If (Original_IdAffaire.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(Original_IdAffaire.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(50).Value = Global.System.DBNull.Value
            End If
            If (Original_IdContact.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(52).Value = CType(Original_IdContact.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(52).Value = Global.System.DBNull.Value
            End If
            If (Original_LoginA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_LoginA")
            Else
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(Original_LoginA,String)
            End If
            If (Original_MessageInterne.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(55).Value = CType(Original_MessageInterne.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(55).Value = Global.System.DBNull.Value
            End If
            If (Original_ContenuCharge.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(Original_ContenuCharge.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            If (Original_Mail_De Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(59).Value = CType(Original_Mail_De,String)
            End If
            If (Original_MessageID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(60).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(60).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(61).Value = CType(Original_MessageID,String)
            End If
            If (Original_Uidl Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(62).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(62).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(63).Value = CType(Original_Uidl,String)
            End If
            If (Original_RelatedContent.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(65).Value = CType(Original_RelatedContent.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(65).Value = Global.System.DBNull.Value
            End If
            If (Original_MailEnvoi.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(66).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(Original_MailEnvoi.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(66).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            If (Original_IdClassement.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(69).Value = CType(Original_IdClassement.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            If (Original_Brouillon.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(Original_Brouillon.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            If (Original_Imap.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(Original_Imap.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            End If
            If (Original_AccuseLecture.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(75).Value = CType(Original_AccuseLecture.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(75).Value = Global.System.DBNull.Value
            End If
            If (Original_EstLu.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(Original_EstLu.Value,Boolean)
            Else
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (Original_TypeBody.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(Original_TypeBody.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(79).Value = Global.System.DBNull.Value
            End If
            If (Original_Classement Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(81).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(81).Value = CType(Original_Classement,String)
            End If
            If (Original_DateReponse.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(Original_DateReponse.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            If (Original_IdCalendrier.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(85).Value = CType(Original_IdCalendrier.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(85).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(Id,Long)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal DateAjout As Date, ByVal MessageLu As Integer, ByVal AccuseReception As Global.System.Nullable(Of Boolean), ByVal Flag As Integer, ByVal DateReception As Global.System.Nullable(Of Date), ByVal Objet As String, ByVal Message As String, ByVal Importance As Global.System.Nullable(Of Integer), ByVal PieceJointe As Global.System.Nullable(Of Boolean), ByVal IdAffaire As Global.System.Nullable(Of Integer), ByVal IdContact As Global.System.Nullable(Of Integer), ByVal LoginA As String, ByVal LoginDe As String, ByVal MessageInterne As Global.System.Nullable(Of Boolean), ByVal ContenuCharge As Global.System.Nullable(Of Boolean), ByVal ListeDestinataire As String, ByVal Mail_De As String, ByVal MessageID As String, ByVal Uidl As String, ByVal RelatedContent As Global.System.Nullable(Of Boolean), ByVal MailEnvoi As Global.System.Nullable(Of Boolean), ByVal IdClassement As Global.System.Nullable(Of Integer), ByVal ListeDestinataireCc As String, ByVal ListeDestinataireCci As String, ByVal LoginDePlus As String, ByVal Brouillon As Global.System.Nullable(Of Boolean), ByVal Compte As String, ByVal Imap As Global.System.Nullable(Of Boolean), ByVal AccuseLecture As Global.System.Nullable(Of Boolean), ByVal EstLu As Global.System.Nullable(Of Boolean), ByVal TypeBody As Global.System.Nullable(Of Integer), ByVal Classement As String, ByVal DateReponse As Global.System.Nullable(Of Date), ByVal IdCalendrier As Global.System.Nullable(Of Integer), ByVal CalendrierRecu As String, ByVal Original_Id As Long, ByVal Original_DateAjout As Date, ByVal Original_MessageLu As Integer, ByVal Original_AccuseReception As Global.System.Nullable(Of Boolean), ByVal Original_Flag As Integer, ByVal Original_DateReception As Global.System.Nullable(Of Date), ByVal Original_Objet As String, ByVal Original_Importance As Global.System.Nullable(Of Integer), ByVal Original_PieceJointe As Global.System.Nullable(Of Boolean), ByVal Original_IdAffaire As Global.System.Nullable(Of Integer), ByVal Original_IdContact As Global.System.Nullable(Of Integer), ByVal Original_LoginA As String, ByVal Original_MessageInterne As Global.System.Nullable(Of Boolean), ByVal Original_ContenuCharge As Global.System.Nullable(Of Boolean), ByVal Original_Mail_De As String, ByVal Original_MessageID As String, ByVal Original_Uidl As String, ByVal Original_RelatedContent As Global.System.Nullable(Of Boolean), ByVal Original_MailEnvoi As Global.System.Nullable(Of Boolean), ByVal Original_IdClassement As Global.System.Nullable(Of Integer), ByVal Original_Brouillon As Global.System.Nullable(Of Boolean), ByVal Original_Imap As Global.System.Nullable(Of Boolean), ByVal Original_AccuseLecture As Global.System.Nullable(Of Boolean), ByVal Original_EstLu As Global.System.Nullable(Of Boolean), ByVal Original_TypeBody As Global.System.Nullable(Of Integer), ByVal Original_Classement As String, ByVal Original_DateReponse As Global.System.Nullable(Of Date), ByVal Original_IdCalendrier As Global.System.Nullable(Of Integer)) As Integer
            Return Me.Update(DateAjout, MessageLu, AccuseReception, Flag, DateReception, Objet, Message, Importance, PieceJointe, IdAffaire, IdContact, LoginA, LoginDe, MessageInterne, ContenuCharge, ListeDestinataire, Mail_De, MessageID, Uidl, RelatedContent, MailEnvoi, IdClassement, ListeDestinataireCc, ListeDestinataireCci, LoginDePlus, Brouillon, Compte, Imap, AccuseLecture, EstLu, TypeBody, Classement, DateReponse, IdCalendrier, CalendrierRecu, Original_Id, Original_DateAjout, Original_MessageLu, Original_AccuseReception, Original_Flag, Original_DateReception, Original_Objet, Original_Importance, Original_PieceJointe, Original_IdAffaire, Original_IdContact, Original_LoginA, Original_MessageInterne, Original_ContenuCharge, Original_Mail_De, Original_MessageID, Original_Uidl, Original_RelatedContent, Original_MailEnvoi, Original_IdClassement, Original_Brouillon, Original_Imap, Original_AccuseLecture, Original_EstLu, Original_TypeBody, Original_Classement, Original_DateReponse, Original_IdCalendrier, Original_Id)
        End Function
        
        Public Overloads Overridable Function RecupererBrouillons(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Login As String, ByVal _Compte As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE Brouillon=1 AND LoginA LIKE @Login AND Compte LIKE '"& _
                            Fonctions.DoubleQuote(_Compte)&"'", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RechercherMessages(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Expediteur As String, ByVal _Login As String, ByVal _Compte As String) As Integer
            Dim returnValue As Integer
            Try 
                Me.Adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE LoginA LIKE '"& _
                            Fonctions.DoubleQuote(_Login)&"' AND ((Mail_De LIKE '"&Fonctions.DoubleQuote(_Expediteur)&"' AND Compte LIKE '"&Fonctions.DoubleQuote(_Compte)&"') OR (LoginDe LIKE '"&Fonctions.DoubleQuote(_Expediteur)&"' AND MessageInterne=1))", Me.Connection)
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RechercherMessagesRecu(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Expediteur As String, ByVal _Login As String) As Integer
            Dim returnValue As Integer
            Try 
                Me.Adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE MessageInterne=1 AND LoginA LIKE '"& _
                            Fonctions.DoubleQuote(_Login)&"' AND Mail_De LIKE '"&Fonctions.DoubleQuote(_Expediteur)&"'", Me.Connection)
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RecupererMessagesInternes(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Login As String, ByVal _Compte As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE MessageInterne=1 AND LoginA LIKE @Login AND DateReception IS NULL", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RecupererMessages_Dossier(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal IdDossier As Integer, ByVal _Login As String, ByVal _Compte As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE IdClassement="& _
                            CStr(IdDossier)&" AND LoginA LIKE @Login AND (Compte LIKE '"& _
                            Fonctions.DoubleQuote(_Compte)&"' OR MessageInterne=1)", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RecupererMessages_NonLu(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal IdDossier As Integer, ByVal _Login As String, ByVal _Compte As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE IdClassement="& _
                            CStr(IdDossier)&" AND (EstLu=0 OR MessageLu=0) AND LoginA LIKE @Login AND Compte LIKE '"& _
                            Fonctions.DoubleQuote(_Compte)&"'", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RecupererMessagesInternes_NonLu(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Login As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE MessageInterne=1 AND MessageLu=0 AND LoginA LIKE @Login", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function FillById(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Id As Integer) As Integer
            Dim returnValue As Integer
            Try 
                Me.Adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE Id="&CStr(_Id), Me.Connection)
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function FillByListId(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal str_lst_Id As String) As Integer
            Dim returnValue As Integer
            Try 
                Me.Adapter.SelectCommand = Me.CreerCommandeListe("SELECT * FROM MESSAGE WHERE Id IN ", str_lst_Id)
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function FillByListUIDL(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal str_lst_UIDL As String) As Integer
            Dim returnValue As Integer
            Try 
                Me.Adapter.SelectCommand = Me.CreerCommandeListe("SELECT * FROM MESSAGE WHERE MessageId IN ", str_lst_UIDL)
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Private Function CreerCommandeListe(ByVal requete As String, ByVal liste As String) As Global.System.Data.SqlClient.SqlCommand
            Dim command As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand()
            command.Connection = Me.Connection
            Dim noms As Global.System.Collections.Generic.List(Of String) = New Global.System.Collections.Generic.List(Of String)()
            Dim texte As String = If(liste, "")
            Dim i As Integer = 0
            If (texte.Trim().Length > 0) Then
                Do
                    Do While (i < texte.Length) AndAlso Global.System.Char.IsWhiteSpace(texte(i))
                        i = (i + 1)
                    Loop
                    Dim valeur As Object
                    If (i + 1 < texte.Length) AndAlso (Global.System.Char.ToUpperInvariant(texte(i)) = "N"c) AndAlso (texte(i + 1) = "'"c) Then
                        i = (i + 1)
                    End If
                    If (i < texte.Length) AndAlso (texte(i) = "'"c) Then
                        Dim chaine As Global.System.Text.StringBuilder = New Global.System.Text.StringBuilder()
                        i = (i + 1)
                        Do
                            If (i >= texte.Length) Then
                                Throw New Global.System.FormatException()
                            End If
                            If (texte(i) = "'"c) Then
                                i = (i + 1)
                                If (i >= texte.Length) OrElse (texte(i) <> "'"c) Then
                                    Exit Do
                                End If
                            End If
                            chaine.Append(texte(i))
                            i = (i + 1)
                        Loop
                        valeur = chaine.ToString()
                    Else
                        Dim debut As Integer = i
                        Do While (i < texte.Length) AndAlso (texte(i) <> ","c)
                            i = (i + 1)
                        Loop
                        valeur = Global.System.Int64.Parse(texte.Substring(debut, i - debut).Trim(), Global.System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    Dim nom As String = "@Valeur" & CStr(noms.Count)
                    command.Parameters.AddWithValue(nom, valeur)
                    noms.Add(nom)
                    Do While (i < texte.Length) AndAlso Global.System.Char.IsWhiteSpace(texte(i))
                        i = (i + 1)
                    Loop
                    If (i >= texte.Length) Then
                        Exit Do
                    End If
                    If (texte(i) <> ","c) Then
                        Throw New Global.System.FormatException()
                    End If
                    i = (i + 1)
                Loop
            End If
            command.CommandText = requete & "(" & Global.System.String.Join(", ", noms) & ")"
            Return command
        End Function
        
        Public Overloads Overridable Function RecupererNouveauxMessagesInterne(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Login As String, ByVal _Heure As Date) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE MessageInterne=1 AND LoginA LIKE @Login AND DateReception IS NULL", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
        
        Public Overloads Overridable Function RecupererNouveauxMessages(ByVal dataTable As dst_Messages.MESSAGEDataTable, ByVal _Login As String, ByVal _Uidl As String) As Integer
            Dim returnValue As Integer
            Try 
                Dim selectCommand As Global.System.Data.SqlClient.SqlCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT * FROM MESSAGE WHERE MessageLu = 0 AND LoginA LIKE @Login AND Uidl LIKE @Uidl", Me.Connection)
                selectCommand.Parameters.Add("@Login", Global.System.Data.SqlDbType.VarChar).Value = If(_Login, "")
                selectCommand.Parameters.Add("@Uidl", Global.System.Data.SqlDbType.NVarChar).Value = If(_Uidl, "")
                Me.Adapter.SelectCommand = selectCommand
                If (Me.ClearBeforeFill = true) Then
                    dataTable.Clear
                End If
                returnValue = Me.Adapter.Fill(dataTable)
            Catch ex As Global.System.Exception
                returnValue = -1
            End Try
            Return returnValue
        End Function
    End Class
    
End Namespace
