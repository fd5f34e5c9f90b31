' Declares a COM address list. Its entries can be reached directly, and it can also be searched by
' name. Its child lists form a tree through AddressLists.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("EB58613A-BCB0-441C-B054-7B1A7255796E")>
Public Interface vbMAPI_AddressList
	ReadOnly Property Properties As vbMAPI_Properties
	Default ReadOnly Property NamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property

	ReadOnly Property Name As String
	ReadOnly Property [EntryID] As String
	ReadOnly Property [Session] As vbMAPI_Session

	Sub Save()
	ReadOnly Property MAPIOBJECT As Object
	ReadOnly Property AddressLists As vbMAPI_AddressLists

	ReadOnly Property AddressEntries As vbMAPI_AddressEntries
	''' <summary>
	''' Name is passed ByVal. The result is one entry; ResolveNameEx returns every match as a
	''' collection.
	''' </summary>
	Function ResolveName(ByVal Name As String) As vbMAPI_AddressEntry
	Function ResolveNameEx(ByVal Name As String) As vbMAPI_AddressEntries

	Property IsReadOnly As Boolean

End Interface
