' Declares the COM collection of address lists. It can be walked with For Each, and its default
' Item takes an index or a name with optional open flags.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("941AB562-5311-4EA9-B1A3-6E95E055673A")>
Public Interface vbMAPI_AddressLists
	Inherits System.Collections.IEnumerable
	ReadOnly Property Count As Integer
	Default ReadOnly Property Item(IndexOrName As Object, Optional OpenFlags As Integer = 0) As vbMAPI_AddressList
	ReadOnly Property [Session] As vbMAPI_Session

	Property MAPIOBJECT As Object

End Interface
