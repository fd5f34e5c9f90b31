' Stands in for the vbMAPI mail engine (its native MAPI code and the user's Outlook profile): nothing is sent;
' each message goes as a text file, with copies of its attachments, into an outbox folder.
' Settings, by environment variable:
'   CONSTRUCTION_MAIL_ACCOUNTS  a text file, one account name a line (default: one account named after the user)
'   CONSTRUCTION_MAIL_SIGNATURE an HTML file, the default signature (default: an empty HTML page)
'   CONSTRUCTION_OUTBOX         the outbox folder (default: "Outbox" under the temporary folder)
' Members the add-in never calls throw NotImplementedException; they are grouped by type, one member per group.
Imports System.IO
Imports System.Runtime.InteropServices

Friend Class MailClassFactory
    Implements vbMAPI_ClassFactory

    Public Function NewSession() As vbMAPI_Session Implements vbMAPI_ClassFactory.NewSession
        Return New MailSession()
    End Function

    ' Not called by the add-in.
    Private Sub UnusedInit(Kernel32Handle As IntPtr, GetProcAddressPtr As IntPtr, DefaultOptionBase As Long, NativeCode As String) Implements vbMAPI_ClassFactory.Init
        Throw New NotImplementedException()
    End Sub
    Private Function UnusedNewOutlookWrapper(OutlookObject As Object, Optional NoSave As Boolean = False) As vbMAPI_MailItem Implements vbMAPI_ClassFactory.NewOutlookWrapper
        Throw New NotImplementedException()
    End Function
End Class

Friend Class MailSession
    Implements vbMAPI_Session

    Private m_LoggedOn As Boolean
    Private m_Accounts As MailAccounts

    Public Sub LogOn(Optional ProfileName As Object = Nothing, Optional Password As Object = Nothing, Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing, Optional ParentWindowHandle As Object = Nothing, Optional NoMail As Object = Nothing) Implements vbMAPI_Session.LogOn
        ' LogOn ignores every argument, including profile, password and dialog, and always
        ' succeeds in this stub, whereas a real MAPI logon opens the named profile and can fail or
        ' prompt for one.
        m_LoggedOn = True
    End Sub

    ''' <summary>The accounts, read once per session from the file named by CONSTRUCTION_MAIL_ACCOUNTS.</summary>
    Public ReadOnly Property Accounts As vbMAPI_Accounts Implements vbMAPI_Session.Accounts
        Get
            VerifierConnexion()
            If m_Accounts Is Nothing Then
                Dim Fichier As String = Environment.GetEnvironmentVariable("CONSTRUCTION_MAIL_ACCOUNTS")
                Dim Noms As IEnumerable(Of String) = {Environment.UserName}
                If Not String.IsNullOrEmpty(Fichier) Then Noms = File.ReadAllLines(Fichier).Select(Function(l) l.Trim()).Where(Function(l) l <> "")
                m_Accounts = New MailAccounts(Noms)
            End If
            Return m_Accounts
        End Get
    End Property

    ''' <summary>One store per account, known by the account's name.</summary>
    Public ReadOnly Property Stores As vbMAPI_Stores Implements vbMAPI_Session.Stores
        Get
            Return New MailStores(Me, CType(Accounts, MailAccounts))
        End Get
    End Property

    Public ReadOnly Property OutlookSignatures As vbMAPI_OutlookSignatures Implements vbMAPI_Session.OutlookSignatures
        Get
            VerifierConnexion()
            Return New MailSignatures()
        End Get
    End Property

    Private Sub VerifierConnexion()
        If Not m_LoggedOn Then Throw New COMException("The session is not logged on.", ExceptionCodesEnum.E_SESSION_NOT_LOGGED_ON)
    End Sub
End Class

Friend Class MailAccounts
    Implements vbMAPI_Accounts

    Friend ReadOnly Liste As New List(Of MailAccount)

    Public Sub New(Noms As IEnumerable(Of String))
        For Each Nom As String In Noms
            Liste.Add(New MailAccount(Nom))
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Liste.GetEnumerator()
    End Function

    ''' <summary>A string is an account name; a number is a position counted from 1.</summary>
    Default Public ReadOnly Property Item(IndexOrNameOrSendStamp As Object) As vbMAPI_Account Implements vbMAPI_Accounts.Item
        Get
            If TypeOf IndexOrNameOrSendStamp Is String Then
                Dim Nom As String = IndexOrNameOrSendStamp
                Dim Compte As MailAccount = Liste.Find(Function(c) c.Name = Nom)
                If Compte Is Nothing Then Throw New COMException("No account named " & Nom & ".", ExceptionCodesEnum.E_INVALID_ACCOUNT)
                Return Compte
            End If
            Dim Index As Integer = CInt(IndexOrNameOrSendStamp)
            If Index < 1 OrElse Index > Liste.Count Then Throw New COMException("No account at index " & Index & ".", ExceptionCodesEnum.E_INVALID_INDEX)
            Return Liste(Index - 1)
        End Get
    End Property

    ' Not called by the add-in.
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_Accounts.Count
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_Accounts.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedAccount As vbMAPI_Account Implements vbMAPI_Accounts.DefaultMailAccount
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedDisplayAccountList(Optional ParentWindowHandle As Integer = 0, Optional ActiveTab As EnumAccountListTab = EnumAccountListTab.AccountListTab_Email) Implements vbMAPI_Accounts.DisplayAccountList
        Throw New NotImplementedException()
    End Sub
    Private Sub UnusedDisplayNewAccountWizard(Optional ParentWindowHandle As Integer = 0) Implements vbMAPI_Accounts.DisplayNewAccountWizard
        Throw New NotImplementedException()
    End Sub
End Class

Friend Class MailAccount
    Implements vbMAPI_Account

    Public Sub New(Nom As String)
        Name = Nom
    End Sub

    Public ReadOnly Property Name As String Implements vbMAPI_Account.Name

    ' Not called by the add-in.
    Private ReadOnly Property UnusedProperties(PropTag As Integer) As Object Implements vbMAPI_Account.Properties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_Account.ID
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedString As String Implements vbMAPI_Account.DisplayName, vbMAPI_Account.[Stamp], vbMAPI_Account.SendStamp, vbMAPI_Account.DeliveryStoreEntryID,
            vbMAPI_Account.DeliveryFolderEntryID, vbMAPI_Account.AccountTypeAsStr
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedBoolean As Boolean Implements vbMAPI_Account.IsExchange
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedAccountType As EnumAccountType Implements vbMAPI_Account.AccountType
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_Account.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedOutlookSignature As vbMAPI_OutlookSignature Implements vbMAPI_Account.DefaultNewSignature, vbMAPI_Account.DefaultReplySignature
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedStore As vbMAPI_Store Implements vbMAPI_Account.DeliveryStore
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As vbMAPI_Store)
            Throw New NotImplementedException()
        End Set
    End Property
End Class

Friend Class MailStores
    Implements vbMAPI_Stores

    Private ReadOnly m_Session As MailSession
    Private ReadOnly m_Accounts As MailAccounts

    Public Sub New(Session As MailSession, Accounts As MailAccounts)
        m_Session = Session
        m_Accounts = Accounts
    End Sub

    ''' <summary>The store of the account of that name (or position); it fails as the account does.</summary>
    Default Public ReadOnly Property Item(Index As Object) As vbMAPI_Store Implements vbMAPI_Stores.Item
        Get
            Return New MailStore(m_Session, m_Accounts(Index).Name)
        End Get
    End Property
End Class

Friend Class MailStore
    Implements vbMAPI_Store

    Private ReadOnly m_Session As MailSession
    Private ReadOnly m_Account As String

    Public Sub New(Session As MailSession, Account As String)
        m_Session = Session
        m_Account = Account
    End Sub

    Public Function GetDefaultFolder(FolderType As EnumDefaultFolderType) As vbMAPI_Folder Implements vbMAPI_Store.GetDefaultFolder
        ' Only the Outbox is available in this stub, and any other folder type throws, whereas a
        ' real MAPI store also opens its other default folders, such as Inbox and Sent Items.
        If FolderType <> EnumDefaultFolderType.FolderType_Outbox Then Throw New NotImplementedException()
        Return New MailFolder(m_Session, m_Account)
    End Function
End Class

''' <summary>The store's Outbox.</summary>
Friend Class MailFolder
    Implements vbMAPI_Folder

    Private ReadOnly m_Session As MailSession
    Private ReadOnly m_Account As String

    Public Sub New(Session As MailSession, Account As String)
        m_Session = Session
        m_Account = Account
    End Sub

    Public ReadOnly Property Items As vbMAPI_FolderItems Implements vbMAPI_Folder.Items
        Get
            Return New MailFolderItems(m_Session, m_Account)
        End Get
    End Property

    ' Not called by the add-in.
    Private ReadOnly Property UnusedProperties As vbMAPI_Properties Implements vbMAPI_Folder.Properties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedNamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property Implements vbMAPI_Folder.NamedProperties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedFolders As vbMAPI_Folders Implements vbMAPI_Folder.Folders
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedMessageItemType As EnumMessageItemType Implements vbMAPI_Folder.DefaultItemType
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedString As String Implements vbMAPI_Folder.DefaultMessageClass, vbMAPI_Folder.ContainerClass, vbMAPI_Folder.Name, vbMAPI_Folder.Description,
            vbMAPI_Folder.EntryID, vbMAPI_Folder.ParentEntryID, vbMAPI_Folder.StoreEntryID, vbMAPI_Folder.SearchKey
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As String)
            Throw New NotImplementedException()
        End Set
    End Property
    Private ReadOnly Property UnusedFolderKind As EnumFolderKind Implements vbMAPI_Folder.FolderKind
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_Folder.UnReadItemCount, vbMAPI_Folder.ContentCount
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedBoolean As Boolean Implements vbMAPI_Folder.HasSubfolders
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedFolder As vbMAPI_Folder Implements vbMAPI_Folder.Parent
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedStore As vbMAPI_Store Implements vbMAPI_Folder.Store
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_Folder.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedObject As Object Implements vbMAPI_Folder.MAPIOBJECT
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedDelete(Optional DeleteSubFolders As Boolean = True, Optional DeleteItems As Boolean = True) Implements vbMAPI_Folder.Delete
        Throw New NotImplementedException()
    End Sub
End Class

Friend Class MailFolderItems
    Implements vbMAPI_FolderItems

    Private ReadOnly m_Session As MailSession
    Private ReadOnly m_Account As String

    Public Sub New(Session As MailSession, Account As String)
        m_Session = Session
        m_Account = Account
    End Sub

    ''' <summary>A new, empty message, sent from the store's account unless SendAccountName says otherwise.</summary>
    Public Function Add(Optional ItemType As Object = Nothing) As vbMAPI_MailItem Implements vbMAPI_FolderItems.Add
        Return New MailMessage(m_Session, m_Account)
    End Function

    ' Not called by the add-in.
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_FolderItems.Count
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedItem(IndexOrSubject As Object) As vbMAPI_MailItem Implements vbMAPI_FolderItems.Item
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedSession As vbMAPI_Session Implements vbMAPI_FolderItems.Session
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As vbMAPI_Session)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Function UnusedGetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Throw New NotImplementedException()
    End Function
End Class

Friend Class MailMessage
    Implements vbMAPI_MailItem

    Private ReadOnly m_Session As MailSession
    Private ReadOnly m_Attachments As New MailAttachments()
    Private ReadOnly m_HTMLBody As New MailBody()

    Public Sub New(Session As MailSession, Account As String)
        m_Session = Session
        SendAccountName = Account
    End Sub

    Public Property SendAccountName As String Implements vbMAPI_MailItem.SendAccountName
    Public Property To_ As String = "" Implements vbMAPI_MailItem.To_
    Public Property CC As String = "" Implements vbMAPI_MailItem.CC
    Public Property BCC As String = "" Implements vbMAPI_MailItem.BCC
    Public Property Subject As String = "" Implements vbMAPI_MailItem.Subject

    Public ReadOnly Property Session As vbMAPI_Session Implements vbMAPI_MailItem.Session
        Get
            Return m_Session
        End Get
    End Property

    Public ReadOnly Property Attachments As vbMAPI_Attachments Implements vbMAPI_MailItem.Attachments
        Get
            Return m_Attachments
        End Get
    End Property

    Public ReadOnly Property HTMLBody As vbMAPI_EncodedBody Implements vbMAPI_MailItem.HTMLBody
        Get
            Return m_HTMLBody
        End Get
    End Property

    ''' <summary>
    ''' Writes the message into the outbox folder (CONSTRUCTION_OUTBOX, else "Outbox" under the
    ''' temporary folder) as &lt;name&gt;.txt: From, To, CC, BCC and Subject lines, a blank line, then
    ''' the HTML body. The attachments go into the folder &lt;name&gt; beside it.
    ''' </summary>
    Public Sub Send() Implements vbMAPI_MailItem.Send
        Dim Dossier As String = Environment.GetEnvironmentVariable("CONSTRUCTION_OUTBOX")
        If String.IsNullOrEmpty(Dossier) Then Dossier = Path.Combine(Path.GetTempPath(), "Outbox")
        Directory.CreateDirectory(Dossier)
        Dim Base As String = Path.Combine(Dossier, Now.ToString("yyyyMMdd-HHmmss-fff"))
        Dim Nom As String = Base, N As Integer = 1
        While File.Exists(Nom & ".txt") OrElse Directory.Exists(Nom)
            N += 1
            Nom = Base & "-" & N
        End While
        File.WriteAllText(Nom & ".txt", "From: " & SendAccountName & vbCrLf & "To: " & To_ & vbCrLf & "CC: " & CC & vbCrLf &
                          "BCC: " & BCC & vbCrLf & "Subject: " & Subject & vbCrLf & vbCrLf & m_HTMLBody.Value)
        If m_Attachments.Liste.Count > 0 Then Directory.CreateDirectory(Nom)
        For Each Piece As MailAttachment In m_Attachments.Liste
            File.WriteAllBytes(Path.Combine(Nom, Piece.Nom), Piece.Contenu)
        Next
    End Sub

    ' Not called by the add-in.
    Private ReadOnly Property UnusedProperties As vbMAPI_Properties Implements vbMAPI_MailItem.Properties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedNamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property Implements vbMAPI_MailItem.NamedProperties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedRecipients As vbMAPI_Recipients Implements vbMAPI_MailItem.Recipients
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As vbMAPI_Recipients)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Sub UnusedSave() Implements vbMAPI_MailItem.Save, vbMAPI_MailItem.PrintOut, vbMAPI_MailItem.AbortSubmit
        Throw New NotImplementedException()
    End Sub
    Private ReadOnly Property UnusedEncodedBody As vbMAPI_EncodedBody Implements vbMAPI_MailItem.RTFBody, vbMAPI_MailItem.Body
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedEncodedBodyFormat As EnumEncodedBodyFormat Implements vbMAPI_MailItem.BodyFormat
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedAccount As vbMAPI_Account Implements vbMAPI_MailItem.SendAccount
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedString As String Implements vbMAPI_MailItem.SendAccountStamp, vbMAPI_MailItem.SaveSentMessageFolderEntryID, vbMAPI_MailItem.InternetMessageHeaders, vbMAPI_MailItem.ConversationTopic,
            vbMAPI_MailItem.EntryID, vbMAPI_MailItem.MessageClass, vbMAPI_MailItem.ParentEntryID, vbMAPI_MailItem.StoreEntryID,
            vbMAPI_MailItem.ReceivedByEntryID, vbMAPI_MailItem.ReceivedByName, vbMAPI_MailItem.ReceivedOnBehalfOfEntryID, vbMAPI_MailItem.ReceivedOnBehalfOfName,
            vbMAPI_MailItem.ReplyRecipientNames, vbMAPI_MailItem.SenderEmailAddress, vbMAPI_MailItem.SenderEmailType, vbMAPI_MailItem.SenderName,
            vbMAPI_MailItem.SentOnBehalfOfName, vbMAPI_MailItem.SentOnBehalfOfEntryID, vbMAPI_MailItem.SentOnBehalfOfSearchKey, vbMAPI_MailItem.SentOnBehalfOfEmailAddress,
            vbMAPI_MailItem.SentOnBehalfOfAddressType, vbMAPI_MailItem.SenderEntryID, vbMAPI_MailItem.SenderSearchKey, vbMAPI_MailItem.SearchKey,
            vbMAPI_MailItem.ReadReceiptEntryID, vbMAPI_MailItem.BillingInformation, vbMAPI_MailItem.Mileage, vbMAPI_MailItem.OutlookVersion,
            vbMAPI_MailItem.FlagRequest, vbMAPI_MailItem.ReminderSoundFile, vbMAPI_MailItem.Categories
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As String)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedBoolean As Boolean Implements vbMAPI_MailItem.AlternateRecipientAllowed, vbMAPI_MailItem.AutoForwarded, vbMAPI_MailItem.DeleteAfterSubmit, vbMAPI_MailItem.OriginatorDeliveryReportRequested,
            vbMAPI_MailItem.ReadReceiptRequested, vbMAPI_MailItem.RecipientReassignmentProhibited, vbMAPI_MailItem.HidePaperClip, vbMAPI_MailItem.NoAging,
            vbMAPI_MailItem.UseTnef, vbMAPI_MailItem.ReminderPlaySound, vbMAPI_MailItem.ReminderSet, vbMAPI_MailItem.ReminderOverrideDefault,
            vbMAPI_MailItem.UnRead, vbMAPI_MailItem.Submitted, vbMAPI_MailItem.Sent
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Boolean)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedObject As Object Implements vbMAPI_MailItem.ConversationIndex, vbMAPI_MailItem.MAPIOBJECT
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Object)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedDate As Date Implements vbMAPI_MailItem.CreationTime, vbMAPI_MailItem.DeferredDeliveryTime, vbMAPI_MailItem.ExpiryTime, vbMAPI_MailItem.LastModificationTime,
            vbMAPI_MailItem.ReceivedTime, vbMAPI_MailItem.SentOn, vbMAPI_MailItem.FlagDueBy
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Date)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedFlagIcon As EnumFlagIcon Implements vbMAPI_MailItem.FlagIcon
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As EnumFlagIcon)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedImportance As EnumImportance Implements vbMAPI_MailItem.Importance
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As EnumImportance)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedFlagStatus As EnumFlagStatus Implements vbMAPI_MailItem.FlagStatus
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As EnumFlagStatus)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedInteger As Integer Implements vbMAPI_MailItem.InternetCodepage, vbMAPI_MailItem.Size, vbMAPI_MailItem.MessageFlags, vbMAPI_MailItem.IconIndex,
            vbMAPI_MailItem.OutlookInternalVersion, vbMAPI_MailItem.ReminderMinutesBeforeStart
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Integer)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedSensitivity As EnumSensitivity Implements vbMAPI_MailItem.Sensitivity
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As EnumSensitivity)
            Throw New NotImplementedException()
        End Set
    End Property
    Private ReadOnly Property UnusedDownloadState As EnumDownloadState Implements vbMAPI_MailItem.DownloadState
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedDisplay(Optional Modal As Boolean = True, Optional ParentWindowHandle As Integer = 0) Implements vbMAPI_MailItem.Display
        Throw New NotImplementedException()
    End Sub
    Private ReadOnly Property UnusedAddressEntry As vbMAPI_AddressEntry Implements vbMAPI_MailItem.Sender, vbMAPI_MailItem.SentOnBehalfOf
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedStore As vbMAPI_Store Implements vbMAPI_MailItem.Store
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedFolder As vbMAPI_Folder Implements vbMAPI_MailItem.Parent
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedDelete(Optional DeleteType As EnumDeleteType = EnumDeleteType.DeleteType_MoveToDeletedItems) Implements vbMAPI_MailItem.Delete
        Throw New NotImplementedException()
    End Sub
    Private Function UnusedMove(DestFolder As vbMAPI_Folder, Optional ImplicitSave As Boolean = True) As vbMAPI_MailItem Implements vbMAPI_MailItem.Move, vbMAPI_MailItem.Copy
        Throw New NotImplementedException()
    End Function
    Private Sub UnusedSaveAs(FilePath As String, Optional FileFormat As EnumMessageFileFormat = EnumMessageFileFormat.FileFormat_MSG) Implements vbMAPI_MailItem.SaveAs
        Throw New NotImplementedException()
    End Sub
    Private Sub UnusedMarkRead(Optional SuppressReadReceipt As Boolean = True) Implements vbMAPI_MailItem.MarkRead
        Throw New NotImplementedException()
    End Sub
    Private Function UnusedReply() As vbMAPI_MailItem Implements vbMAPI_MailItem.Reply, vbMAPI_MailItem.ReplyAll, vbMAPI_MailItem.Forward
        Throw New NotImplementedException()
    End Function
    Private Function UnusedCastToAppointmentItem() As vbMAPI_AppointmentItem Implements vbMAPI_MailItem.CastToAppointmentItem
        Throw New NotImplementedException()
    End Function
    Private Function UnusedCastToContactItem() As vbMAPI_ContactItem Implements vbMAPI_MailItem.CastToContactItem
        Throw New NotImplementedException()
    End Function
    Private Sub UnusedImport(FilePath As String, ImportType As EnumImportType) Implements vbMAPI_MailItem.Import
        Throw New NotImplementedException()
    End Sub
End Class

Friend Class MailAttachments
    Implements vbMAPI_Attachments

    Friend ReadOnly Liste As New List(Of MailAttachment)

    ''' <summary>Reads the file now, as a real attachment holds its own copy; a missing file fails here.</summary>
    Public Function Add(Source As String, Optional Type_ As EnumAttachmentMethod = EnumAttachmentMethod.AttachmentMethod_ByValue, Optional Position As Integer = -1, Optional DisplayName As String = "") As vbMAPI_Attachment Implements vbMAPI_Attachments.Add
        ' Type_, Position and DisplayName are ignored here, and the stored name is always the
        ' source file's name, whereas a real MAPI attachment takes its display name and rendering
        ' position from these arguments.
        Dim Piece As New MailAttachment(Path.GetFileName(Source), File.ReadAllBytes(Source))
        Liste.Add(Piece)
        Return Piece
    End Function

    ' Not called by the add-in.
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_Attachments.Count
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedItem(IndexOrName As Object) As vbMAPI_Attachment Implements vbMAPI_Attachments.Item
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Function UnusedAddBlank(DisplayFilename As String, Optional Position As Integer = -1, Optional DisplayName As String = "") As vbMAPI_Attachment Implements vbMAPI_Attachments.AddBlank
        Throw New NotImplementedException()
    End Function
    Private Property UnusedSession As vbMAPI_Session Implements vbMAPI_Attachments.[Session]
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As vbMAPI_Session)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Function UnusedGetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Throw New NotImplementedException()
    End Function
End Class

''' <summary>A file name and its content; the add-in reads nothing back from an attachment.</summary>
Friend Class MailAttachment
    Implements vbMAPI_Attachment

    Friend ReadOnly Nom As String
    Friend ReadOnly Contenu As Byte()

    Public Sub New(Nom As String, Contenu As Byte())
        Me.Nom = Nom
        Me.Contenu = Contenu
    End Sub

    ' Not called by the add-in.
    Private ReadOnly Property UnusedProperties As vbMAPI_Properties Implements vbMAPI_Attachment.Properties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedNamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property Implements vbMAPI_Attachment.NamedProperties
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedInteger As Integer Implements vbMAPI_Attachment.AttachmentNumber, vbMAPI_Attachment.Position, vbMAPI_Attachment.Size, vbMAPI_Attachment.Type_,
            vbMAPI_Attachment.Flags, vbMAPI_Attachment.FileSize
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Integer)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedString As String Implements vbMAPI_Attachment.DisplayName, vbMAPI_Attachment.FileName, vbMAPI_Attachment.PathName, vbMAPI_Attachment.ContentID,
            vbMAPI_Attachment.ContentMIMEType, vbMAPI_Attachment.ContentLocation, vbMAPI_Attachment.DataAsText, vbMAPI_Attachment.DataAsTextAnsi
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As String)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Property UnusedBoolean As Boolean Implements vbMAPI_Attachment.Hidden, vbMAPI_Attachment.IsContactPhoto
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Boolean)
            Throw New NotImplementedException()
        End Set
    End Property
    Private ReadOnly Property UnusedDouble As Double Implements vbMAPI_Attachment.CreationTime, vbMAPI_Attachment.LastModificationTime
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedSaveAsFile(FilePath As String) Implements vbMAPI_Attachment.SaveAsFile
        Throw New NotImplementedException()
    End Sub
    Private Property UnusedObject As Object Implements vbMAPI_Attachment.DataAsStream, vbMAPI_Attachment.DataAsByteArray, vbMAPI_Attachment.MAPIOBJECT
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Object)
            Throw New NotImplementedException()
        End Set
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_Attachment.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedMailItem As vbMAPI_MailItem Implements vbMAPI_Attachment.EmbeddedMessage
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Sub UnusedDelete() Implements vbMAPI_Attachment.Delete
        Throw New NotImplementedException()
    End Sub
End Class

Friend Class MailBody
    Implements vbMAPI_EncodedBody

    Public Property Value As String = "" Implements vbMAPI_EncodedBody.Value

    ' Not called by the add-in.
    Private ReadOnly Property UnusedEncodedBodyFormat As EnumEncodedBodyFormat Implements vbMAPI_EncodedBody.BodyFormat
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedBodySource As EnumBodySource Implements vbMAPI_EncodedBody.BodySource
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedInteger As Integer Implements vbMAPI_EncodedBody.CodePage
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As Integer)
            Throw New NotImplementedException()
        End Set
    End Property
End Class

Friend Class MailSignatures
    Implements vbMAPI_OutlookSignatures

    Public ReadOnly Property DefaultNewSignature As vbMAPI_OutlookSignature Implements vbMAPI_OutlookSignatures.DefaultNewSignature
        Get
            Return New MailSignature()
        End Get
    End Property

    ' Not called by the add-in.
    Private ReadOnly Property UnusedInteger As Integer Implements vbMAPI_OutlookSignatures.Count
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedItem(IndexOrName As Object) As vbMAPI_OutlookSignature Implements vbMAPI_OutlookSignatures.Item
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_OutlookSignatures.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private Property UnusedOutlookSignature As vbMAPI_OutlookSignature Implements vbMAPI_OutlookSignatures.DefaultReplySignature
        Get
            Throw New NotImplementedException()
        End Get
        Set(value As vbMAPI_OutlookSignature)
            Throw New NotImplementedException()
        End Set
    End Property
    Private Function UnusedGetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Throw New NotImplementedException()
    End Function
End Class

''' <summary>The signature in the file named by CONSTRUCTION_MAIL_SIGNATURE; it has no pictures to attach.</summary>
Friend Class MailSignature
    Implements vbMAPI_OutlookSignature

    Public ReadOnly Property FullHTML As String Implements vbMAPI_OutlookSignature.FullHTML
        Get
            Dim Fichier As String = Environment.GetEnvironmentVariable("CONSTRUCTION_MAIL_SIGNATURE")
            If String.IsNullOrEmpty(Fichier) Then Return "<html><body></body></html>"
            Return File.ReadAllText(Fichier)
        End Get
    End Property

    Public Sub SetupAttachments(MailItem As vbMAPI_MailItem) Implements vbMAPI_OutlookSignature.SetupAttachments
    End Sub

    ' Not called by the add-in.
    Private ReadOnly Property UnusedString As String Implements vbMAPI_OutlookSignature.Name, vbMAPI_OutlookSignature.RTF, vbMAPI_OutlookSignature.HTML, vbMAPI_OutlookSignature.PlainText
        Get
            Throw New NotImplementedException()
        End Get
    End Property
    Private ReadOnly Property UnusedSession As vbMAPI_Session Implements vbMAPI_OutlookSignature.Session
        Get
            Throw New NotImplementedException()
        End Get
    End Property
End Class
