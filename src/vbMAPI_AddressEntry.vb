' Declares a COM address entry. It combines a generic property bag, a default indexer for named
' properties and typed contact fields. Readable links to related entries, such as Members,
' Delegates and Reports, return collections, and Manager returns one entry that can also be set.
' Slot order must match the COM interface.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("5CF553A0-E981-4BA9-86C3-F5B2640F209F")>
Public Interface vbMAPI_AddressEntry
	ReadOnly Property Properties As vbMAPI_Properties
	Default ReadOnly Property NamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property
	Property Address As String
	''' <summary>
	''' The trailing underscore is needed because Alias is a reserved word in VB.
	''' </summary>
	Property Alias_ As String
	Property AssistantName As String
	Property BusinessTelephoneNumber As String
	Property City As String
	Property Comments As String
	Property CompanyName As String
	Property Department As String
	Property FirstName As String
	Property JobTitle As String
	Property LastName As String
	Property MobileTelephoneNumber As String
	Property OfficeLocation As String
	Property StateOrProvince As String
	Property StreetAddress As String
	ReadOnly Property DisplayType As EnumAddressDisplayType
	ReadOnly Property EntryID As String
	Property Name As String
	Property [SMTPAddress] As String

	Property [AddressType] As String
	Property [SearchKey] As String
	Property ObjectType As Integer
	''' <summary>
	''' This is read-only here, but it can be set on the collection interfaces.
	''' </summary>
	ReadOnly Property MAPIOBJECT As Object

	Sub Save()
	Sub Details(Optional ParentWindowHandle As Integer = 0)
	''' <summary>
	''' The navigation members below return whole collections of entries, except Manager, which
	''' returns one entry and is also settable.
	''' </summary>
	ReadOnly Property Members As vbMAPI_AddressEntries
	ReadOnly Property IsMemberOfDL As vbMAPI_AddressEntries
	ReadOnly Property IsDelegateFor As vbMAPI_AddressEntries
	ReadOnly Property Delegates As vbMAPI_AddressEntries
	ReadOnly Property Reports As vbMAPI_AddressEntries
	Property Manager As vbMAPI_AddressEntry

End Interface
