' Declares the COM interface through which .NET code reaches a contact object implemented by a COM
' component; no behaviour lives here, and every call is forwarded to that object. Because the
' interface is ComImport and dual, early-bound calls go through the vtable in declaration order.
' Inserting, removing or reordering members would shift every later slot and send calls to the
' wrong method. The first block declares members that the mail item interface also declares,
' followed by contact fields, name-format views and mailing-address members.
Imports System.Runtime.InteropServices

''' <summary>
''' Represents a Contact item in the Contacts folder of Microsoft Outlook.
''' </summary>
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("11B99DB9-BF10-4CC6-82F8-43404EEF1BCC")> Public Interface vbMAPI_ContactItem

  ''' <summary>
  ''' Properties gives access by property tag, while the default NamedProperties indexer identifies
  ''' a property by a property-set GUID string, an ID and the expected data type, so
  ''' contact(setGuid, id, type) is the short form.
  ''' </summary>
  ReadOnly Property Properties As vbMAPI_Properties
  Default ReadOnly Property NamedProperties(ByVal PropertySetGUID As String, ByVal ID As Object, ByVal DataType As EnumMAPIPropDataTypes) As vbMAPI_Property
  Property ConversationIndex As Object
  Property ConversationTopic As String
  ReadOnly Property CreationTime As Date
  ReadOnly Property EntryID As String
  Property Importance As EnumImportance
  Property InternetCodepage As Integer
  ReadOnly Property LastModificationTime As Date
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
  ''' <summary>
  ''' Each body member returns an encoded-body object rather than a string; the text is read and
  ''' written through that object's Value.
  ''' </summary>
  ReadOnly Property Body As vbMAPI_EncodedBody
  ReadOnly Property HTMLBody As vbMAPI_EncodedBody
  ReadOnly Property RTFBody As vbMAPI_EncodedBody
  ReadOnly Property Parent As vbMAPI_Folder
  Sub Save()
  ReadOnly Property Session As vbMAPI_Session
  Property UnRead As Boolean
  ReadOnly Property DownloadState As EnumDownloadState
  ReadOnly Property MAPIOBJECT As Object
  ReadOnly Property Attachments As vbMAPI_Attachments
  ReadOnly Property BodyFormat As EnumEncodedBodyFormat

  ''' <summary>
  ''' The contact fields from here on are plain strings, including Anniversary and Birthday, so any
  ''' date parsing or formatting is left to the caller.
  ''' </summary>
  Property Account As String
  Property Anniversary As String
  Property AssistantName As String
  Property AssistantTelephoneNumber As String
  Property Birthday As String
  Property Business2TelephoneNumber As String
  Property BusinessFaxNumber As String
  Property BusinessHomePage As String
  Property BusinessTelephoneNumber As String
  Property CallbackTelephoneNumber As String
  Property CarTelephoneNumber As String
  Property Children As String
  Property CompanyMainTelephoneNumber As String
  Property CompanyName As String
  Property ComputerNetworkName As String
  Property CustomerID As String
  Property DepartmentName As String
  Property FirstName As String
  Property LastName As String
  Property MiddleName As String
  Property FTPSite As String
  ''' <summary>
  ''' FullName has no setter while FirstName, MiddleName and LastName do, so a name change has to go
  ''' through the parts.
  ''' </summary>
  ReadOnly Property FullName As String
  Property Gender As EnumGender
  Property GovernmentIDNumber As String
  Property Hobby As String
  Property Home2TelephoneNumber As String
  Property HomeFaxNumber As String
  Property HomeTelephoneNumber As String
  Property ISDNNumber As String
  Property Initials As String
  Property JobTitle As String
  Property Language As String
  Property ManagerName As String
  Property MobileTelephoneNumber As String
  Property NickName As String
  Property OfficeLocation As String
  Property OrganizationalIDNumber As String
  Property OtherFaxNumber As String
  Property OtherTelephoneNumber As String
  Property PagerNumber As String
  Property PersonalHomePage As String
  Property PrimaryTelephoneNumber As String
  Property Profession As String
  Property RadioTelephoneNumber As String
  Property ReferredBy As String
  Property Spouse As String
  Property Suffix As String
  Property TelexNumber As String
  Property Title As String
  Property TTYTDDTelephoneNumber As String
  Property WebPage As String
  ''' <summary>
  ''' The combined BusinessAddress is read-only and its parts below are settable; the Home, Other
  ''' and Mailing addresses follow the same pattern.
  ''' </summary>
  ReadOnly Property BusinessAddress As String
  Property BusinessAddressCity As String
  Property BusinessAddressCountry As String
  Property BusinessAddressPostalCode As String
  Property BusinessAddressPostOfficeBox As String
  Property BusinessAddressState As String
  Property BusinessAddressStreet As String
  ''' <summary>
  ''' There are three numbered email slots, and each carries the same four fields: address type,
  ''' display name, address and address entry ID.
  ''' </summary>
  Property Email1AddressType As String
  Property Email1DisplayName As String
  Property Email1Address As String
  Property Email1AddressEntryID As String
  Property Email2AddressType As String
  Property Email2DisplayName As String
  Property Email2Address As String
  Property Email2AddressEntryID As String
  Property Email3AddressType As String
  Property Email3DisplayName As String
  Property Email3Address As String
  Property Email3AddressEntryID As String
  Property FileAs As String
  ''' <summary>
  ''' HasPicture has no setter; the only picture-changing members are AddPicture, which takes a file
  ''' path, and RemovePicture.
  ''' </summary>
  ReadOnly Property HasPicture As Boolean
  ReadOnly Property HomeAddress As String
  Property HomeAddressCity As String
  Property HomeAddressCountry As String
  Property HomeAddressPostalCode As String
  Property HomeAddressPostOfficeBox As String
  Property HomeAddressState As String
  Property HomeAddressStreet As String
  Property IMAddress As String
  Property InternetFreeBusyAddress As String
  Property Journal As String
  ReadOnly Property OtherAddress As String
  Property OtherAddressCity As String
  Property OtherAddressCountry As String
  Property OtherAddressPostalCode As String
  Property OtherAddressPostOfficeBox As String
  Property OtherAddressState As String
  Property OtherAddressStreet As String
  Property User1 As String
  Property User2 As String
  Property User3 As String
  Property User4 As String
  Property YomiCompanyName As String
  Property YomiFirstName As String
  Property YomiLastName As String

  Sub AddPicture(ByVal FilePath As String)
  Sub RemovePicture()

  ''' <summary>
  ''' The name-format members are all read-only strings without arguments, so a caller picks a
  ''' format by choosing the member.
  ''' </summary>
  ReadOnly Property CompanyAndFullName As String
  ReadOnly Property CompanyLastFirstNoSpace As String
  ReadOnly Property CompanyLastFirstSpaceOnly As String
  ReadOnly Property FullNameAndCompany As String
  ReadOnly Property LastFirstAndSuffix As String
  ReadOnly Property LastFirstNoSpace As String
  ReadOnly Property LastFirstNoSpaceAndSuffix As String
  ReadOnly Property LastFirstNoSpaceCompany As String
  ReadOnly Property LastFirstSpaceOnly As String
  ReadOnly Property LastFirstSpaceOnlyCompany As String
  ReadOnly Property LastNameAndFirstName As String

  Property SelectedMailingAddress As EnumMailingAddress
  ReadOnly Property MailingAddress As String
  Property MailingAddressCity As String
  Property MailingAddressCountry As String
  Property MailingAddressPostalCode As String
  Property MailingAddressPostOfficeBox As String
  Property MailingAddressState As String
  Property MailingAddressStreet As String

  ''' <summary>
  ''' ImplicitSave defaults to True when omitted. Both functions are typed to return the mail item
  ''' interface, whose CastToContactItem leads back to the contact members.
  ''' </summary>
  Function Move(ByVal DestFolder As vbMAPI_Folder, Optional ByVal ImplicitSave As Boolean = True) As vbMAPI_MailItem
  Function Copy(ByVal DestFolder As vbMAPI_Folder, Optional ByVal ImplicitSave As Boolean = True) As vbMAPI_MailItem
  Function CastToAppointmentItem() As vbMAPI_AppointmentItem
  Function CastToMailItem() As vbMAPI_MailItem

End Interface
