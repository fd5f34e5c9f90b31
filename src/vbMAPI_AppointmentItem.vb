' Declares a COM calendar item. It mixes message-level fields, reminder and flag settings, three
' body views, attendee strings and meeting and conference fields. Save stores changes and Send
' sends the item. Move and Copy place it in another folder, and the Cast functions expose the same
' object through the mail or contact interface. Slot order must match the COM interface.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("E1630D3D-8829-4B83-BEF7-6DCB8ED6B728")>
Public Interface vbMAPI_AppointmentItem
	ReadOnly Property Properties As vbMAPI_Properties
	Default ReadOnly Property NamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property

	''' <summary>
	''' Typed as Object, so the caller gets the raw value and must convert it.
	''' </summary>
	Property ConversationIndex As Object
	Property ConversationTopic As String
	''' <summary>
	''' Times here are DateTime, while the attachment interface gives its times as Double.
	''' </summary>
	ReadOnly Property CreationTime As DateTime
	ReadOnly Property EntryID As String
	Property Importance As EnumImportance
	Property InternetCodepage As Integer
	ReadOnly Property LastModificationTime As DateTime
	Property MessageClass As String
	Property Sensitivity As EnumSensitivity
	ReadOnly Property Size As Integer
	Property Subject As String

	ReadOnly Property ParentEntryID As String
	Property BillingInformation As String
	Property OutlookInternalVersion As Integer
	Property HidePaperClip As Boolean
	Property Mileage As String

	Property NoAging As Boolean
	Property OutlookVersion As String

	Property Categories As String

	Property FlagRequest As String
	Property FlagDueBy As DateTime

	Property ReminderMinutesBeforeStart As Integer
	Property ReminderPlaySound As Boolean
	Property ReminderSet As Boolean
	Property ReminderSoundFile As String
	Property ReminderOverrideDefault As Boolean

	''' <summary>
	''' Each body format is a separate read-only object, so callers edit the text through it and
	''' cannot replace it.
	''' </summary>
	ReadOnly Property Body As vbMAPI_EncodedBody
	ReadOnly Property HTMLBody As vbMAPI_EncodedBody
	ReadOnly Property RTFBody As vbMAPI_EncodedBody

	''' <summary>
	''' Recipients can be assigned as a whole. The three attendee strings below are plain text
	''' fields.
	''' </summary>
	Property Recipients As vbMAPI_Recipients
	Property RequiredAttendees As String
	Property OptionalAttendees As String
	Property Resources As String

	ReadOnly Property Parent As vbMAPI_Folder
	Sub Save()
	Sub Send()

	ReadOnly Property [Session] As vbMAPI_Session

	Property UnRead As Boolean
	ReadOnly Property DownloadState As EnumDownloadState

	Property AllDayEvent As Boolean
	Property BusyStatus As EnumBusyStatus
	Property ConferenceServerAllowExternal As Boolean
	Property ConferenceServerPassword As String
	Property Duration As Integer
	''' <summary>
	''' The trailing underscore is needed because End is a reserved word in VB.
	''' </summary>
	Property End_ As DateTime
	Property IsRecurring As Boolean
	Property Location As String
	Property MeetingStatus As EnumMeetingStatus
	Property NetMeetingAutoStart As Boolean
	Property NetMeetingDocPathName As String
	Property NetMeetingOrganizerAlias As String
	Property NetMeetingServer As String
	Property NetMeetingType As Integer
	Property NetShowURL As String
	Property ReplyTime As DateTime
	Property ResponseStatus As Integer
	Property Start As DateTime
	Property ResponseRequested As Boolean
	Property Organizer As String
	ReadOnly Property MAPIOBJECT As Object

	''' <summary>
	''' Move and Copy both return the result as a vbMAPI_MailItem, not as an appointment.
	''' ImplicitSave defaults to True, a value compiled into each caller.
	''' </summary>
	Function Move(DestFolder As vbMAPI_Folder, Optional ImplicitSave As Boolean = True) As vbMAPI_MailItem
	Function Copy(DestFolder As vbMAPI_Folder, Optional ImplicitSave As Boolean = True) As vbMAPI_MailItem

	''' <summary>
	''' These return other interfaces over the same item. Use them to reach members this interface
	''' does not declare.
	''' </summary>
	Function CastToMailItem() As vbMAPI_MailItem
	Function CastToContactItem() As vbMAPI_ContactItem
End Interface
