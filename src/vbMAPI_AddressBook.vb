' Declares the COM address book. It is the way in to address lists, such as the GAL, PAB and
' default list, and it looks up entries by entry ID or by name. Members bind by vtable position in
' declaration order, and the Guid must equal the COM interface ID for the cast to succeed.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("F6721ED2-ED1C-442C-A24B-0F3902CE9164")>
Public Interface vbMAPI_AddressBook
	ReadOnly Property Properties As vbMAPI_Properties
	''' <summary>
	''' Default indexer with three arguments: a property-set GUID given as a string, an ID passed as
	''' Object, and the data type.
	''' </summary>
	Default ReadOnly Property NamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property
	ReadOnly Property AddressLists(Optional ShallowTraversal As Boolean = False) As vbMAPI_AddressLists
	Property PAB As vbMAPI_AddressList
	Property DefaultAddressList As vbMAPI_AddressList
	ReadOnly Property GAL As vbMAPI_AddressList

	Function GetAddressEntryFromID(EntryID As String) As vbMAPI_AddressEntry
	Function GetAddressListFromID(EntryID As String) As vbMAPI_AddressList
	''' <summary>
	''' ResolveName gives back one entry. ResolveNameEx, below, gives back a collection of entries.
	''' </summary>
	Function ResolveName(Name As String, Optional ShowDialog As Boolean = False, Optional ParentWindowHandle As Integer = 0) As vbMAPI_AddressEntry
	Function ResolveNameEx(Name As String) As vbMAPI_AddressEntries

	''' <summary>
	''' The Recipients collection this returns is a separate object from InitialRecipients.
	''' NumRecipGroups defaults to -1 and ForceResolution to True. These defaults are compiled into
	''' each caller.
	''' </summary>
	Function ShowAddressBook(Optional InitialRecipients As vbMAPI_Recipients = Nothing, Optional Title As String = "",
				   Optional OneAddress As Boolean = False, Optional ForceResolution As Boolean = True, Optional NumRecipGroups As Integer = -1, Optional ToCaption As String = "",
				   Optional CcCaption As String = "", Optional BccCaption As String = "", Optional ParentWindowHandle As Integer = 0) As vbMAPI_Recipients

	''' <summary>
	''' Gives direct access to the underlying COM object as an untyped Object.
	''' </summary>
	Property MAPIOBJECT As Object

End Interface
