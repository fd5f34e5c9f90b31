' Declares the COM interface for a mail item implemented by a COM object, covering addressing,
' bodies, flags and reminders, sender details and item operations. Calls are early-bound through
' the vtable in declaration order, so members must keep their positions. Reply, ReplyAll, Forward,
' Move and Copy all return mail item interfaces, and the Cast functions switch to the appointment
' or contact view of an item.
Option Strict On

Imports System.Runtime.InteropServices

  ''' <summary>
  ''' MailItem interface
  ''' </summary>
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("84069BE0-5AFE-41E5-A642-072A98DCA1AF")> Public Interface vbMAPI_MailItem

  ReadOnly Property Properties As vbMAPI_Properties
  Default ReadOnly Property NamedProperties(ByVal PropertySetGUID As String, ByVal ID As Object, ByVal DataType As EnumMAPIPropDataTypes) As vbMAPI_Property
  ''' <summary>
  ''' Recipients is settable as well as readable, whereas Attachments is read-only.
  ''' </summary>
  Property Recipients As vbMAPI_Recipients
  ReadOnly Property Attachments As vbMAPI_Attachments
  Sub Save()
  Sub Send()
  ReadOnly Property RTFBody As vbMAPI_EncodedBody
  ReadOnly Property HTMLBody As vbMAPI_EncodedBody
  ReadOnly Property Body As vbMAPI_EncodedBody
  ReadOnly Property BodyFormat As EnumEncodedBodyFormat

  ''' <summary>
  ''' Gets the account that sends the item. The value must match an account available on the Send From drop-down list in the UI. 
  ''' </summary>
  ReadOnly Property SendAccount As vbMAPI_Account

  ''' <summary>
  ''' SendAccount has no setter; the settable account members are the SendAccountStamp and
  ''' SendAccountName strings.
  ''' </summary>
  Property SendAccountStamp() As String

  Property SendAccountName() As String

  ''' <summary>
  ''' To is a reserved word in Visual Basic, so this member carries a trailing underscore; like CC
  ''' and BCC it is a plain string.
  ''' </summary>
  Property To_ As String
  'Return or set the semicolon delimited list of display names for the recipients on the Cc line of the e-mail message. Read/write.
  Property CC As String
  Property BCC As String
  Property SaveSentMessageFolderEntryID As String
  ReadOnly Property InternetMessageHeaders As String
  Property AlternateRecipientAllowed As Boolean
  Property AutoForwarded As Boolean
  Property ConversationIndex As Object
  Property ConversationTopic As String
  ReadOnly Property CreationTime As Date
  ''' <summary>
  ''' Time values on this interface are typed Date, unlike the string dates on the contact
  ''' interface.
  ''' </summary>
  Property DeferredDeliveryTime As Date
  Property DeleteAfterSubmit As Boolean
  ReadOnly Property EntryID As String
  Property ExpiryTime As Date
  Property FlagIcon As EnumFlagIcon
  Property Importance As EnumImportance
  Property FlagStatus As EnumFlagStatus
  Property InternetCodepage As Integer
  ReadOnly Property LastModificationTime As Date
  Property MessageClass As String
  Property OriginatorDeliveryReportRequested As Boolean
  ReadOnly Property ParentEntryID As String
  ReadOnly Property StoreEntryID As String
  Property ReadReceiptRequested As Boolean
  ReadOnly Property ReceivedByEntryID As String
  ReadOnly Property ReceivedByName As String
  ReadOnly Property ReceivedOnBehalfOfEntryID As String
  ReadOnly Property ReceivedOnBehalfOfName As String
  Property ReceivedTime As Date
  Property RecipientReassignmentProhibited As Boolean
  ReadOnly Property ReplyRecipientNames As String
  Property SenderEmailAddress As String
  Property SenderEmailType As String
  Property SenderName As String
  Property Sensitivity As EnumSensitivity
  Property SentOn As Date
  Property SentOnBehalfOfName As String
  Property SentOnBehalfOfEntryID As String
  Property SentOnBehalfOfSearchKey As String
  Property SentOnBehalfOfEmailAddress As String
  Property SentOnBehalfOfAddressType As String
  ReadOnly Property Size As Integer
  Property Subject As String
  Property SenderEntryID As String
  Property SenderSearchKey As String
  ReadOnly Property SearchKey As String
  Property ReadReceiptEntryID As String
  ''' <summary>
  ''' MessageFlags and IconIndex are raw Integer values with no enum type, so callers interpret the
  ''' numbers themselves.
  ''' </summary>
  Property MessageFlags As Integer
  Property IconIndex As Integer
  Property BillingInformation As String
  Property OutlookInternalVersion As Integer
  Property HidePaperClip As Boolean
  Property Mileage As String
  Property NoAging As Boolean
  Property OutlookVersion As String
  Property UseTnef As Boolean
  Property FlagRequest As String
  Property FlagDueBy As Date
  Property ReminderMinutesBeforeStart As Integer
  Property ReminderPlaySound As Boolean
  Property ReminderSet As Boolean
  Property ReminderSoundFile As String
  Property ReminderOverrideDefault As Boolean
  Property Categories As String
  ReadOnly Property DownloadState As EnumDownloadState
  Property UnRead As Boolean
  Property Submitted As Boolean
  Property Sent As Boolean
  ReadOnly Property MAPIOBJECT As Object

  ''' <summary>
  ''' When arguments are omitted, Display is modal and passes a zero parent window handle.
  ''' </summary>
  Sub Display(Optional ByVal Modal As Boolean = True, Optional ByVal ParentWindowHandle As Integer = 0)
  Sub PrintOut()

  ReadOnly Property Sender As vbMAPI_AddressEntry
  ReadOnly Property SentOnBehalfOf As vbMAPI_AddressEntry
  ReadOnly Property Session As vbMAPI_Session
  ReadOnly Property Store As vbMAPI_Store
  ReadOnly Property Parent As vbMAPI_Folder

  ''' <summary>
  ''' When no argument is given, the delete type is DeleteType_MoveToDeletedItems.
  ''' </summary>
  Sub Delete(Optional ByVal DeleteType As EnumDeleteType = EnumDeleteType.DeleteType_MoveToDeletedItems)
  ''' <summary>
  ''' ImplicitSave defaults to True when omitted, as on the contact interface.
  ''' </summary>
  Function Move(ByVal DestFolder As vbMAPI_Folder, Optional ByVal ImplicitSave As Boolean = True) As vbMAPI_MailItem
  Function Copy(ByVal DestFolder As vbMAPI_Folder, Optional ByVal ImplicitSave As Boolean = True) As vbMAPI_MailItem
  ''' <summary>
  ''' When no format is given, the file format is FileFormat_MSG.
  ''' </summary>
  Sub SaveAs(ByVal FilePath As String, Optional ByVal FileFormat As EnumMessageFileFormat = EnumMessageFileFormat.FileFormat_MSG)
  Sub AbortSubmit()
  ''' <summary>
  ''' SuppressReadReceipt defaults to True when omitted.
  ''' </summary>
  Sub MarkRead(Optional ByVal SuppressReadReceipt As Boolean = True)
  Function Reply() As vbMAPI_MailItem
  Function ReplyAll() As vbMAPI_MailItem
  Function Forward() As vbMAPI_MailItem
  Function CastToAppointmentItem() As vbMAPI_AppointmentItem
  ''' <summary>
  ''' On a contact that was moved or copied, this is the route from the returned mail item back to
  ''' the contact members.
  ''' </summary>
  Function CastToContactItem() As vbMAPI_ContactItem
  Sub Import(ByVal FilePath As String, ByVal ImportType As EnumImportType)
  End Interface
