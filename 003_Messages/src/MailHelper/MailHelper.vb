' Provides Exchange Web Services helpers that send a fixed test message, list the item and folder
' schema properties used for export, collect mail messages from the mailbox folder tree, and write
' one property of a message to both a text stream and a DataRow. Folder discovery starts at the
' message-folder root and recurses through GetAllFolders and FindAllSubFolders, keeping only
' folders whose class is unset or "IPF.Note". The mail getters call that discovery and then run
' FindItems per folder. WriteMails is called once per property and message, and reports any
' failure through MessageErreur rather than throwing.
Imports System.Windows.Forms
Imports Microsoft.Exchange.WebServices.Data

Namespace MailHelper
    ''' <summary>
    ''' NotInheritable and holds no fields, so the Shared members keep no state between calls;
    ''' EnvoiMessageTest, mysub and maFonction are instance members and need an instance.
    ''' </summary>
    Public NotInheritable Class MailHelper
#Region "Envoi Mail"
        ''' <summary>
        ''' Sends one message built from fixed subject, body and recipient through the given
        ''' service; the service must already be configured and authenticated by the caller.
        ''' </summary>
        Public Sub EnvoiMessageTest(ByVal service As ExchangeService)
            Dim _mesg As New EmailMessage(service)
            _mesg.Subject = "Objet TEST"
            _mesg.Body = "Message TEST"
            _mesg.ToRecipients.Add("utilisateur.test@mail.example")
            ' SendAndSaveCopy sends the message and keeps a copy in the sender's Sent Items
            ' folder, so each call adds one item there.
            _mesg.SendAndSaveCopy()
        End Sub
#End Region

#Region " Fonctions Mail"

        ''' <summary>
        ''' Returns a new dictionary on each call, so callers may modify it freely; keys are the
        ''' item schema definitions and values are the plain names used for labels.
        ''' </summary>
        Public Shared Function GetSchemaList() As Dictionary(Of PropertyDefinitionBase, String)
            ' The collection initializer calls Add for each pair, so listing the same schema
            ' definition twice would throw ArgumentException when the dictionary is built.
            Dim _propertyList As New Dictionary(Of PropertyDefinitionBase, String) From {
                {ItemSchema.ArchiveTag, "ArchiveTag"},
                {ItemSchema.Categories, "Categories"},
            {ItemSchema.ConversationId, "ConversationId"},
        {ItemSchema.DateTimeCreated, "DateTimeCreated"},
        {ItemSchema.DateTimeReceived, "DateTimeReceived"},
        {ItemSchema.DateTimeSent, "DateTimeSent"},
        {ItemSchema.DisplayCc, "DisplayCc"},
        {ItemSchema.DisplayTo, "DisplayTo"},
        {ItemSchema.EffectiveRights, "EffectiveRights"},
        {ItemSchema.Flag, "Flag"},
        {ItemSchema.Id, "Id"},
        {ItemSchema.Importance, "Importance"},
        {ItemSchema.InReplyTo, "InReplyTo"},
        {ItemSchema.InstanceKey, "InstanceKey"},
        {ItemSchema.LastModifiedName, "LastModifiedName"},
        {ItemSchema.ParentFolderId, "ParentFolderId"},
        {ItemSchema.Preview, "Preview"},
        {ItemSchema.ReminderDueBy, "ReminderDueBy"},
        {ItemSchema.ReminderMinutesBeforeStart, "ReminderMinutesBeforeStart"},
        {ItemSchema.RetentionDate, "RetentionDate"},
        {ItemSchema.Sensitivity, "Sensitivity"},
        {ItemSchema.Size, "Size"},
        {ItemSchema.StoreEntryId, "StoreEntryId"},
        {ItemSchema.Subject, "Subject"},
        {ItemSchema.WebClientEditFormQueryString, "WebClientEditFormQueryString"},
       {ItemSchema.WebClientReadFormQueryString, "WebClientReadFormQueryString"}
    }
            Return _propertyList
        End Function

        ''' <summary>
        ''' Folder counterpart of GetSchemaList; GetAllFolders passes its Keys into a PropertySet,
        ''' so every folder returned by the discovery carries these properties.
        ''' </summary>
        Public Shared Function GetSchemaListFolder() As Dictionary(Of PropertyDefinitionBase, String)
            Dim _propertyList As New Dictionary(Of PropertyDefinitionBase, String) From {
                {FolderSchema.ArchiveTag, "ArchiveTag"},
                {FolderSchema.ChildFolderCount, "ChildFolderCount"},
            {FolderSchema.DisplayName, "DisplayName"},
        {FolderSchema.EffectiveRights, "EffectiveRights"},
        {FolderSchema.FolderClass, "FolderClass"},
        {FolderSchema.Id, "Id"},
        {FolderSchema.ManagedFolderInformation, "ManagedFolderInformation"},
        {FolderSchema.ParentFolderId, "ParentFolderId"},
        {FolderSchema.PolicyTag, "PolicyTag"},
        {FolderSchema.TotalCount, "TotalCount"},
        {FolderSchema.UnreadCount, "UnreadCount"},
       {FolderSchema.WellKnownFolderName, "WellKnownFolderName"}
    }
            Return _propertyList
        End Function

        ''' <summary>
        ''' Collects EmailMessage items from the Inbox plus either every mail folder in the mailbox
        ''' or just the folder passed in. Any exception is caught and the function returns Nothing,
        ''' which is also the result for a Nothing service.
        ''' </summary>
        Public Shared Function GetMailsItems(ByVal service As ExchangeService, propertySet As PropertySet, Optional _folders As Microsoft.Exchange.WebServices.Data.Folder = Nothing) As List(Of EmailMessage)
            Try
                If service Is Nothing Then Return Nothing
                If propertySet Is Nothing Then
                    ' With no property set given, the search requests first-class properties.
                    propertySet = New PropertySet(BasePropertySet.FirstClassProperties)
                End If
                Dim _mailList As New List(Of EmailMessage)
                Dim _folderList As New List(Of Folder)
                ' Integer.MaxValue as page size asks for every item of a folder in a single
                ' FindItems call rather than paging.
                Dim _itemview As New ItemView(Integer.MaxValue)
                Dim _results As FindItemsResults(Of Item) = Nothing
                ' With no folder given, the whole mail-folder tree is walked; the Inbox is then
                ' removed from that list because it is searched separately below.
                If _folders Is Nothing Then
                    GetAllFolders(service, _folderList)
                    ' Binding with IdOnly fetches just the Inbox identifier, which is all the
                    ' removal needs.
                    Dim _inboxId As FolderId = Folder.Bind(service, WellKnownFolderName.Inbox, PropertySet.IdOnly).Id
                    ' RemoveAll compares folder ids, so it removes nothing if the Inbox was not
                    ' among the discovered folders.
                    _folderList.RemoveAll(Function(f) f.Id.Equals(_inboxId))
                Else
                    ' With a folder given, only that folder goes in the list, but the Inbox search
                    ' below still runs, so the result is Inbox mail plus that folder's mail.
                    _folderList.Add(_folders)
                End If
                _itemview.PropertySet = propertySet
                ' The Inbox is always searched first, so its messages come first in the returned
                ' list.
                _results = service.FindItems(WellKnownFolderName.Inbox, _itemview)
                If _results.Items.Count > 0 Then
                    ' LoadPropertiesForItems fetches first-class properties for all found items in
                    ' one batched request, whatever property set the view used. The count check
                    ' avoids calling it on an empty result.
                    service.LoadPropertiesForItems(_results, PropertySet.FirstClassProperties)
                End If
                ' Only EmailMessage items are kept; other item types found in the folder are
                ' skipped.
                For Each item In _results.Items
                    If TypeOf item Is EmailMessage Then
                        _mailList.Add(CType(item, EmailMessage))
                    End If
                Next
                ' The same item view, and so the same property set, is reused for every folder.
                For Each itm As Folder In _folderList
                    If TypeOf itm Is Folder Then
                        ' Mirrors the class filter used during discovery, so a folder passed in
                        ' explicitly is skipped unless its class is unset or "IPF.Note".
                        If itm.FolderClass Is Nothing OrElse itm.FolderClass.Equals("IPF.Note") Then
                            _results = service.FindItems(itm.Id, _itemview)
                            If _results.Items.Count > 0 Then
                                service.LoadPropertiesForItems(_results, PropertySet.FirstClassProperties)
                            End If
                            For Each ch As Item In _results.Items
                                If TypeOf ch Is EmailMessage Then
                                    _mailList.Add(TryCast(ch, EmailMessage))
                                End If
                            Next
                        End If
                    End If
                Next
                ' Messages appear in folder order: the Inbox first, then folders in discovery
                ' order, parents before their subfolders.
                Return _mailList
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Like GetMailsItems, but takes a folder id. With an id, only that folder is searched and
        ''' the Inbox is left out. Without an id, the Inbox and all other mail folders are searched.
        ''' Exceptions are caught and yield Nothing.
        ''' </summary>
        Public Shared Function GetMailsItemsByFolderName(ByVal service As ExchangeService, propertySet As PropertySet, Optional _folderId As FolderId = Nothing) As List(Of EmailMessage)
            Try
                If service Is Nothing Then Return Nothing
                If propertySet Is Nothing Then
                    propertySet = New PropertySet(BasePropertySet.FirstClassProperties)
                End If
                Dim _mailList As New List(Of EmailMessage)
                Dim _folderList As New List(Of Folder)
                Dim _itemview As New ItemView(Integer.MaxValue)
                Dim _results As FindItemsResults(Of Item) = Nothing
                ' The Inbox search happens only in this branch, so passing a folder id returns
                ' that folder's messages alone.
                If _folderId Is Nothing Then
                    GetAllFolders(service:=service, folders:=_folderList)
                    Dim _inboxId As FolderId = Folder.Bind(service, WellKnownFolderName.Inbox, PropertySet.IdOnly).Id
                    _folderList.RemoveAll(Function(f) f.Id.Equals(_inboxId))
                    ' The caller's property set is attached to the view only in this branch. In
                    ' the single-folder branch the view keeps its default, and
                    ' LoadPropertiesForItems still fills first-class properties.
                    _itemview.PropertySet = propertySet
                    _results = service.FindItems(WellKnownFolderName.Inbox, _itemview)
                    If _results.Items.Count > 0 Then
                        service.LoadPropertiesForItems(_results, PropertySet.FirstClassProperties)
                    End If
                    For Each item In _results.Items
                        If TypeOf item Is EmailMessage Then
                            _mailList.Add(CType(item, EmailMessage))
                        End If
                    Next
                Else
                    ' Folder.Bind loads the folder so its FolderClass can be checked by the filter
                    ' below; an unknown id makes Bind throw, which the Catch turns into a Nothing
                    ' result.
                    _folderList.Add(Folder.Bind(service, _folderId))
                End If
                For Each itm As Folder In _folderList
                    If TypeOf itm Is Folder Then
                        If itm.FolderClass Is Nothing OrElse itm.FolderClass.Equals("IPF.Note") Then
                            ' Folder.FindItems searches that folder with the shared view.
                            _results = itm.FindItems(_itemview)
                            If _results.Items.Count > 0 Then
                                service.LoadPropertiesForItems(_results, PropertySet.FirstClassProperties)
                            End If
                            For Each ch As Item In _results.Items
                                If TypeOf ch Is EmailMessage Then
                                    _mailList.Add(TryCast(ch, EmailMessage))

                                End If
                            Next
                        End If
                    End If
                Next
                ' Example: with a folder id whose class is "IPF.Note" and which holds two messages
                ' and one other item, the list has the two messages only.
                Return _mailList
            Catch ex As Exception

            End Try
        End Function

        ''' <summary>
        ''' Walks the mail-folder tree under the message-folder root, adding folders to the caller's
        ''' list depth first. With _FolderId set, it searches instead, and adds only the matching
        ''' folder. The return value means "keep going": True if the walk finished, False once the
        ''' target folder was found.
        ''' </summary>
        Public Shared Function GetAllFolders(ByVal service As ExchangeService, ByRef folders As List(Of Folder), Optional _FolderId As FolderId = Nothing) As Boolean
            Try
                Dim _propertySet As New PropertySet
                Dim _propertyList As Dictionary(Of PropertyDefinitionBase, String) = MailHelper.GetSchemaListFolder()
                ' Every folder schema property from GetSchemaListFolder is requested, and the same
                ' set is passed down to each subfolder search.
                _propertySet.AddRange(_propertyList.Keys)
                ' Requests all child folders in one call; FindFolders on the root returns only its
                ' direct children, and the recursion below covers deeper levels.
                Dim _view As New FolderView(Integer.MaxValue)
                _view.PropertySet = _propertySet
                ' Exceptions from the service are rethrown unchanged by the Catch, unlike the mail
                ' getters, which swallow them.
                Dim _results As FindFoldersResults = service.FindFolders(WellKnownFolderName.MsgFolderRoot, _view)
                For Each fold As Folder In _results
                    If TypeOf fold Is Folder Then
                        ' Folders with another class, such as calendar or contacts folders, are
                        ' skipped along with their whole subtree, because the recursion is only
                        ' entered from inside this test.
                        If fold.FolderClass Is Nothing OrElse fold.FolderClass.Equals("IPF.Note") Then
                            'Je ne compte pas les dossiers systèmes
                            If _FolderId Is Nothing Then
                                folders.Add(fold)
                                ' Each folder is added before its children, so the list is in
                                ' pre-order, and the recursion's return value is ignored in this
                                ' mode.
                                FindAllSubFolders(service, fold.Id, folders, _propertySet)
                            Else
                                If fold.Id.Equals(_FolderId) Then
                                    folders.Add(fold)
                                    ' Found the target at the top level: it is added and False
                                    ' stops the walk. Example: if the second root child matches,
                                    ' the list receives just that folder, plus whatever was
                                    ' already in it.
                                    Return False
                                End If
                                ' False from the recursion means the target was found deeper down,
                                ' so the search stops without visiting later siblings.
                                If FindAllSubFolders(service, fold.Id, folders, _propertySet, _FolderId) = False Then Return False
                            End If
                        End If
                    End If
                Next
                ' True in search mode means the target id was not found under the root and nothing
                ' was added.
                Return True
            Catch ex As Exception
                Throw
            End Try
        End Function

        Public Function mysub(ByVal _folder As Folder, ByVal _folders As List(Of Folder)) As List(Of Folder)
        End Function

        ''' <summary>
        ''' Recursive step of GetAllFolders for one parent folder, with the same two modes and the
        ''' same True and False meaning. Depth is bounded only by the mailbox's folder nesting, with
        ''' one FindFolders call per folder visited.
        ''' </summary>
        Public Shared Function FindAllSubFolders(service As ExchangeService,
                                         parentFolderId As FolderId, ByRef folders As List(Of Folder), propertySet As PropertySet, Optional _FolderId As FolderId = Nothing) As Boolean
            Try
                Dim view As New FolderView(Integer.MaxValue)
                view.PropertySet = propertySet
                ' Only the direct children of parentFolderId are returned here, which is why each
                ' child triggers its own recursive call.
                Dim FolderList As FindFoldersResults = service.FindFolders(parentFolderId, view)
                For Each fld As Folder In FolderList
                    If TypeOf fld Is Folder Then
                        If fld.FolderClass Is Nothing OrElse fld.FolderClass.Equals("IPF.Note") Then
                            'Je ne compte pas les dossiers systèmes
                            If _FolderId Is Nothing Then
                                folders.Add(fld)
                                ' In list mode the return value of the recursion is not used,
                                ' since it is always True when no target is given.
                                FindAllSubFolders(service, fld.Id, folders, propertySet)
                            Else
                                If fld.Id.Equals(_FolderId) Then
                                    folders.Add(fld)
                                    ' Returning False here is propagated by every caller on the
                                    ' chain, so the search unwinds immediately once the folder is
                                    ' found.
                                    Return False
                                End If
                                ' Only a False from deeper levels ends this loop early; True means
                                ' the target was not in that subtree and the next sibling is
                                ' searched.
                                If FindAllSubFolders(service, fld.Id, folders, propertySet, _FolderId) = False Then Return False
                            End If
                        End If
                    End If
                Next
                Return True
            Catch ex As Exception
                Throw
            End Try
        End Function

#End Region


        ''' <summary>
        ''' Writes one property of one message in two places: the text stream, wrapped in double
        ''' quotes, and the DataRow column named after the property definition. It writes no
        ''' separator or line end, so the caller must handle those between calls. Example: with
        ''' Subject "Hello", the stream gets "Hello" with the quotes and the row's Subject column
        ''' gets Hello.
        ''' </summary>
        Public Shared Sub WriteMails(writer As System.IO.StreamWriter, [property] As PropertyDefinitionBase, mail As EmailMessage, ByRef dr As DataRow)

            Try
                ' Properties are matched by Equals against the schema definitions, one branch
                ' each. A property with no matching branch writes nothing.
                If [property].Equals(ItemSchema.AllowedResponseActions) Then
                    If Not String.IsNullOrWhiteSpace(mail.AllowedResponseActions) Then
                        writer.Write("""{0}""", mail.AllowedResponseActions)
                        ' The column name comes from the definition's Name, so the DataRow's table
                        ' must already have a column with that name, or the assignment throws and
                        ' is reported through MessageErreur.
                        dr(ItemSchema.AllowedResponseActions.Name.ToString()) = mail.AllowedResponseActions
                    End If
                ElseIf [property].Equals(ItemSchema.ArchiveTag) Then
                    ' ArchiveTag is written to the stream but not to the DataRow.
                    If mail.ArchiveTag IsNot Nothing AndAlso (Not String.IsNullOrWhiteSpace(mail.ArchiveTag.ToString())) Then
                        writer.Write("""{0}""", mail.ArchiveTag)
                    End If
                ElseIf [property].Equals(ItemSchema.Attachments) Then
                    If Not String.IsNullOrWhiteSpace(mail.Attachments.ToString()) Then
                        writer.Write("""{0}""", mail.Attachments)
                        dr(ItemSchema.Attachments.Name.ToString()) = mail.Attachments
                    End If
                ElseIf [property].Equals(ItemSchema.Body) Then
                    If Not String.IsNullOrWhiteSpace(mail.Body) Then
                        writer.Write("""{0}""", mail.Body)
                        dr(ItemSchema.Body.Name.ToString()) = mail.Body
                    End If
                ElseIf [property].Equals(ItemSchema.Categories) Then
                    If mail IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(mail.Categories.ToString()) Then
                        writer.Write("""{0}""", mail.Categories)
                        dr(ItemSchema.Categories.Name.ToString()) = mail.Categories
                    End If
                ElseIf [property].Equals(ItemSchema.ConversationId) Then
                    If Not String.IsNullOrWhiteSpace(mail.ConversationId) Then
                        writer.Write("""{0}""", mail.ConversationId)
                        dr(ItemSchema.ConversationId.Name.ToString()) = mail.ConversationId
                    End If
                ElseIf [property].Equals(ItemSchema.Culture) Then
                    If Not String.IsNullOrWhiteSpace(mail.Culture) Then
                        writer.Write("""{0}""", mail.Culture)
                        dr(ItemSchema.Culture.Name.ToString()) = mail.Culture
                    End If
                ElseIf [property].Equals(ItemSchema.DateTimeCreated) Then
                    If Not String.IsNullOrWhiteSpace(mail.DateTimeCreated) Then
                        writer.Write("""{0}""", mail.DateTimeCreated)
                        dr(ItemSchema.DateTimeCreated.Name.ToString()) = mail.DateTimeCreated
                    End If
                ElseIf [property].Equals(ItemSchema.DateTimeReceived) Then
                    If Not String.IsNullOrWhiteSpace(mail.DateTimeReceived) Then
                        writer.Write("""{0}""", mail.DateTimeReceived)
                        dr(ItemSchema.DateTimeReceived.Name.ToString()) = mail.DateTimeReceived
                    End If
                ElseIf [property].Equals(ItemSchema.DateTimeSent) Then
                    If Not String.IsNullOrWhiteSpace(mail.DateTimeSent) Then
                        writer.Write("""{0}""", mail.DateTimeSent)
                        dr(ItemSchema.DateTimeSent.Name.ToString()) = mail.DateTimeSent
                    End If
                ElseIf [property].Equals(ItemSchema.DisplayCc) Then
                    If Not String.IsNullOrWhiteSpace(mail.DisplayCc) Then
                        writer.Write("""{0}""", mail.DisplayCc)
                        dr(ItemSchema.DisplayCc.Name.ToString()) = mail.DisplayCc
                    End If
                ElseIf [property].Equals(ItemSchema.DisplayTo) Then
                    If Not String.IsNullOrWhiteSpace(mail.DisplayTo) Then
                        writer.Write("""{0}""", mail.DisplayTo)
                        dr(ItemSchema.DisplayTo.Name.ToString()) = mail.DisplayTo
                    End If
                ElseIf [property].Equals(ItemSchema.EffectiveRights) Then
                    If Not String.IsNullOrWhiteSpace(mail.EffectiveRights) Then
                        writer.Write("""{0}""", mail.EffectiveRights)
                        dr(ItemSchema.EffectiveRights.Name.ToString()) = mail.EffectiveRights
                    End If
                ElseIf [property].Equals(ItemSchema.EntityExtractionResult) Then
                    If Not String.IsNullOrWhiteSpace(mail.EntityExtractionResult.ToString()) Then
                        writer.Write("""{0}""", mail.EntityExtractionResult)
                        dr(ItemSchema.EntityExtractionResult.Name.ToString()) = mail.EntityExtractionResult
                    End If
                ElseIf [property].Equals(ServiceObjectSchema.ExtendedProperties) Then
                    If Not String.IsNullOrWhiteSpace(mail.ExtendedProperties.ToString()) Then
                        writer.Write("""{0}""", mail.ExtendedProperties)
                        dr(ServiceObjectSchema.ExtendedProperties.Name.ToString()) = mail.ExtendedProperties
                    End If
                ElseIf [property].Equals(ItemSchema.Flag) Then
                    If Not String.IsNullOrWhiteSpace(mail.Flag.ToString()) Then
                        writer.Write("""{0}""", mail.Flag)
                        dr(ItemSchema.Flag.Name.ToString()) = mail.Flag
                    End If
                ElseIf [property].Equals(ItemSchema.HasAttachments) Then
                    If Not String.IsNullOrWhiteSpace(mail.HasAttachments) Then
                        writer.Write("""{0}""", mail.HasAttachments)
                        dr(ItemSchema.HasAttachments.Name.ToString()) = mail.HasAttachments
                    End If
                ElseIf [property].Equals(ItemSchema.IconIndex) Then
                    If Not String.IsNullOrWhiteSpace(mail.IconIndex) Then
                        writer.Write("""{0}""", mail.IconIndex)
                        dr(ItemSchema.IconIndex.Name.ToString()) = mail.IconIndex
                    End If
                ElseIf [property].Equals(ItemSchema.Id) Then
                    ' The Id branch writes the whole ItemId to the stream. It puts the unique id
                    ' in the Id column and the change key in the column named after InstanceKey.
                    writer.Write("""{0}""", mail.Id)
                    dr(ItemSchema.Id.Name.ToString()) = mail.Id.UniqueId
                    dr(ItemSchema.InstanceKey.Name.ToString()) = mail.Id.ChangeKey
                ElseIf [property].Equals(ItemSchema.Importance) Then
                    If Not String.IsNullOrWhiteSpace(mail.Importance) Then
                        writer.Write("""{0}""", mail.Importance)
                        dr(ItemSchema.Importance.Name.ToString()) = mail.Importance
                    End If
                ElseIf [property].Equals(ItemSchema.InReplyTo) Then
                    If Not String.IsNullOrWhiteSpace(mail.InReplyTo) Then
                        writer.Write("""{0}""", mail.InReplyTo)
                        dr(ItemSchema.InReplyTo.Name.ToString()) = mail.InReplyTo
                    End If
                ElseIf [property].Equals(ItemSchema.InstanceKey) Then
                    ' InstanceKey is written without an emptiness check, so the stream always gets
                    ' a quoted value, even when the property is empty.
                    writer.Write("""{0}""", mail.InstanceKey)
                    dr(ItemSchema.InstanceKey.Name.ToString()) = mail.InstanceKey
                ElseIf [property].Equals(ItemSchema.InternetMessageHeaders) Then
                    If Not String.IsNullOrWhiteSpace(mail.InternetMessageHeaders.ToString()) Then
                        writer.Write("""{0}""", mail.InternetMessageHeaders)
                        dr(ItemSchema.InternetMessageHeaders.Name.ToString()) = mail.InternetMessageHeaders
                    End If
                ElseIf [property].Equals(ItemSchema.IsAssociated) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsAssociated) Then
                        writer.Write("""{0}""", mail.IsAssociated)
                        dr(ItemSchema.IsAssociated.Name.ToString()) = mail.IsAssociated
                    End If
                ElseIf [property].Equals(ItemSchema.IsDraft) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsDraft) Then
                        writer.Write("""{0}""", mail.IsDraft)
                        dr(ItemSchema.IsDraft.Name.ToString()) = mail.IsDraft
                    End If
                ElseIf [property].Equals(ItemSchema.IsFromMe) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsFromMe) Then
                        writer.Write("""{0}""", mail.IsFromMe)
                        dr(ItemSchema.IsFromMe.Name.ToString()) = mail.IsFromMe
                    End If
                ElseIf [property].Equals(ItemSchema.IsReminderSet) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsReminderSet) Then
                        writer.Write("""{0}""", mail.IsReminderSet)
                        dr(ItemSchema.IsReminderSet.Name.ToString()) = mail.IsReminderSet
                    End If
                ElseIf [property].Equals(ItemSchema.IsResend) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsResend) Then
                        writer.Write("""{0}""", mail.IsResend)
                        dr(ItemSchema.IsResend.Name.ToString()) = mail.IsResend
                    End If
                ElseIf [property].Equals(ItemSchema.IsSubmitted) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsSubmitted) Then
                        writer.Write("""{0}""", mail.IsSubmitted)
                        dr(ItemSchema.IsSubmitted.Name.ToString()) = mail.IsSubmitted
                    End If
                ElseIf [property].Equals(ItemSchema.IsUnmodified) Then
                    If Not String.IsNullOrWhiteSpace(mail.IsUnmodified) Then
                        writer.Write("""{0}""", mail.IsUnmodified)
                        dr(ItemSchema.IsUnmodified.Name.ToString()) = mail.IsUnmodified
                    End If
                ElseIf [property].Equals(ItemSchema.ItemClass) Then
                    If Not String.IsNullOrWhiteSpace(mail.ItemClass) Then
                        writer.Write("""{0}""", mail.ItemClass)
                        dr(ItemSchema.ItemClass.Name.ToString()) = mail.ItemClass
                    End If
                ElseIf [property].Equals(ItemSchema.LastModifiedName) Then
                    If Not String.IsNullOrWhiteSpace(mail.LastModifiedName) Then
                        writer.Write("""{0}""", mail.LastModifiedName)
                        dr(ItemSchema.LastModifiedName.Name.ToString()) = mail.LastModifiedName
                    End If
                ElseIf [property].Equals(ItemSchema.MimeContent) Then
                    ' MimeContent is matched by this first branch, which checks only for Nothing;
                    ' another MimeContent test further down follows it in the chain.
                    If mail.MimeContent IsNot Nothing Then
                        writer.Write("""{0}""", mail.MimeContent)
                        dr(ItemSchema.MimeContent.Name.ToString()) = mail.MimeContent
                    End If
                ElseIf [property].Equals(ItemSchema.LastModifiedTime) Then
                    If Not String.IsNullOrWhiteSpace(mail.LastModifiedTime) Then
                        writer.Write("""{0}""", mail.LastModifiedTime)
                        dr(ItemSchema.LastModifiedTime.Name.ToString()) = mail.LastModifiedTime
                    End If
                ElseIf [property].Equals(ItemSchema.MimeContent) Then
                    If Not String.IsNullOrWhiteSpace(mail.MimeContent.ToString()) Then
                        writer.Write("""{0}""", mail.MimeContent)
                        dr(ItemSchema.MimeContent.Name.ToString()) = mail.MimeContent
                    End If
                ElseIf [property].Equals(ItemSchema.NormalizedBody) Then
                    If Not String.IsNullOrWhiteSpace(mail.NormalizedBody) Then
                        writer.Write("""{0}""", mail.NormalizedBody)
                        dr(ItemSchema.NormalizedBody.Name.ToString()) = mail.NormalizedBody
                    End If
                ElseIf [property].Equals(ItemSchema.ParentFolderId) Then
                    If Not String.IsNullOrWhiteSpace(mail.ParentFolderId.ToString()) Then
                        writer.Write("""{0}""", mail.ParentFolderId)
                        dr(ItemSchema.ParentFolderId.Name.ToString()) = mail.ParentFolderId
                    End If
                ElseIf [property].Equals(ItemSchema.PolicyTag) Then
                    If Not String.IsNullOrWhiteSpace(mail.PolicyTag.ToString()) Then
                        writer.Write("""{0}""", mail.PolicyTag)
                        dr(ItemSchema.PolicyTag.Name.ToString()) = mail.PolicyTag
                    End If
                ElseIf [property].Equals(ItemSchema.Preview) Then
                    If Not String.IsNullOrWhiteSpace(mail.Preview) Then
                        writer.Write("""{0}""", mail.Preview)
                        dr(ItemSchema.Preview.Name.ToString()) = mail.Preview
                    End If
                ElseIf [property].Equals(ItemSchema.ReminderDueBy) Then
                ElseIf [property].Equals(ItemSchema.ReminderMinutesBeforeStart) Then
                ElseIf [property].Equals(ItemSchema.RetentionDate) Then
                    ' RetentionDate is nullable, so HasValue gates the write and a missing
                    ' retention date writes nothing.
                    If (mail.RetentionDate.HasValue) Then
                        If Not String.IsNullOrWhiteSpace(mail.RetentionDate.ToString()) Then
                            writer.Write("""{0}""", mail.RetentionDate)
                            dr(ItemSchema.RetentionDate.Name.ToString()) = mail.RetentionDate
                        End If
                    End If
                ElseIf [property].Equals(ItemSchema.Sensitivity) Then
                ElseIf [property].Equals(ItemSchema.Size) Then
                    ' In Visual Basic, comparing a numeric value with Nothing compares it with
                    ' zero, so a size of 0 is treated as absent and not written.
                    If Not mail.Size = Nothing Then
                        writer.Write("""{0}""", mail.Size)
                        dr(ItemSchema.Size.Name.ToString()) = mail.Size
                    End If
                ElseIf [property].Equals(ItemSchema.StoreEntryId) Then
                    If (Not (mail.StoreEntryId Is Nothing)) AndAlso Not String.IsNullOrWhiteSpace(mail.StoreEntryId.ToString()) Then
                        writer.Write("""{0}""", mail.StoreEntryId)
                        dr(ItemSchema.StoreEntryId.Name.ToString()) = mail.StoreEntryId
                    End If
                ElseIf [property].Equals(ItemSchema.Subject) Then
                    If mail.Subject IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(mail.Subject.ToString()) Then
                        writer.Write("""{0}""", mail.Subject)
                        dr(ItemSchema.Subject.Name.ToString()) = mail.Subject
                    End If
                ElseIf [property].Equals(ItemSchema.TextBody) Then
                    If Not mail.TextBody Is Nothing AndAlso Not String.IsNullOrWhiteSpace(mail.TextBody.ToString()) Then
                        writer.Write("""{0}""", mail.TextBody)
                        dr(ItemSchema.TextBody.Name.ToString()) = mail.TextBody
                    End If
                ElseIf [property].Equals(ItemSchema.UniqueBody) Then
                    If Not mail.UniqueBody Is Nothing AndAlso Not String.IsNullOrWhiteSpace(mail.UniqueBody.ToString()) Then
                        writer.Write("""{0}""", mail.UniqueBody)
                        dr(ItemSchema.UniqueBody.Name.ToString()) = mail.UniqueBody
                    End If
                ElseIf [property].Equals(ItemSchema.WebClientEditFormQueryString) Then
                    If Not String.IsNullOrWhiteSpace(mail.WebClientEditFormQueryString) Then
                        writer.Write("""{0}""", mail.WebClientEditFormQueryString)
                        dr(ItemSchema.WebClientEditFormQueryString.Name.ToString()) = mail.WebClientEditFormQueryString
                    End If
                ElseIf [property].Equals(ItemSchema.WebClientReadFormQueryString) Then
                    If Not String.IsNullOrWhiteSpace(mail.WebClientReadFormQueryString) Then
                        writer.Write("""{0}""", mail.WebClientReadFormQueryString)
                        dr(ItemSchema.WebClientReadFormQueryString.Name.ToString()) = mail.WebClientReadFormQueryString
                    End If
                End If

            Catch ex As Exception
                ' The stream is written before the DataRow in each branch. A failure on the row
                ' assignment therefore leaves the quoted value already in the stream, and the
                ' error box title names the property through its ToString.
                MessageErreur(ex.Message, "MailHelper", "WriteMails : " & [property].ToString)
            End Try
        End Sub


        ''' <summary>
        ''' Shows a modal XtraMessageBox with a fixed French introduction followed by the message.
        ''' The caption is formed as window [title], for example MailHelper [WriteMails : Subject].
        ''' The dialog blocks the calling thread until closed, so calling it per failed property can
        ''' raise many dialogs in a row.
        ''' </summary>
        Public Shared Sub MessageErreur(ByVal str_Message As String, ByVal str_Fenetre As String, ByVal str_Titre As String, Optional Type_Icone As MessageBoxIcon = MessageBoxIcon.Error)
            If System.Windows.Forms.Application.OpenForms.Count > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbCrLf & vbCrLf & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Un problème a été rencontré, en voici un descriptif : " & vbCrLf & vbCrLf & str_Message, str_Fenetre & " [" & str_Titre & "]", MessageBoxButtons.OK, Type_Icone)


            End If
        End Sub


        ''' <summary>
        ''' Runs mysub for each folder on the thread pool and appends any folders it returns to the
        ''' same list, then returns that list.
        ''' </summary>
        Async Function maFonction(_folders As List(Of Folder)) As System.Threading.Tasks.Task(Of List(Of Folder))
            Dim tList As New List(Of System.Threading.Tasks.Task)


            ' Iterating a ToList copy lets AddRange grow _folders inside the loop without
            ' invalidating the enumeration; folders added during the loop are not visited
            ' themselves.
            For Each _fd As Folder In _folders.ToList
                Dim t = System.Threading.Tasks.Task.Run(Of List(Of Folder))(Function() mysub(_fd, _folders))
                tList.Add(t)
                ' Reading Result waits for that task to finish, so the tasks run one after
                ' another, each finishing before the next starts.
                If t.Result IsNot Nothing Then _folders.AddRange(t.Result)
            Next
            ' Every task in tList has already completed by this point because of the Result reads,
            ' so WhenAll finishes at once.
            Await System.Threading.Tasks.Task.WhenAll(tList)

            Return _folders
        End Function

    End Class
End Namespace
