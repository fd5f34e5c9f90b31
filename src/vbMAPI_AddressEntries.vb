' Declares the COM collection of address entries. It can be walked with For Each, and its default
' Item takes an index or a name plus optional open flags.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("94F49B1C-74A3-445A-8A85-A1456277681A")>
Public Interface vbMAPI_AddressEntries
	Inherits System.Collections.IEnumerable
	ReadOnly Property Count As Integer
	Default ReadOnly Property Item(IndexOrName As Object, Optional OpenFlags As Integer = 0) As vbMAPI_AddressEntry
	ReadOnly Property [Session] As vbMAPI_Session

	Property MAPIOBJECT As Object

End Interface
