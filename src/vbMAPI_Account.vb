' Declares the .NET view of a COM account object. Calls go through the interface's vtable, whose
' slots follow the order of declaration, so members must not be reordered, added or removed unless
' the COM side matches. Every member is read-only except DeliveryStore.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("3C702CF2-019D-4918-AAA6-3E21EEE226FB")>
Public Interface vbMAPI_Account
	''' <summary>
	''' Default indexer, so account(tag) reads one property by its integer tag and returns it as an
	''' untyped Object.
	''' </summary>
	Default ReadOnly Property Properties(PropTag As Integer) As Object
	ReadOnly Property ID As Integer
	ReadOnly Property Name As String
	ReadOnly Property DisplayName As String
	ReadOnly Property [Stamp] As String
	ReadOnly Property SendStamp As String
	ReadOnly Property IsExchange As Boolean
	ReadOnly Property DeliveryStoreEntryID As String
	ReadOnly Property DeliveryFolderEntryID As String
	ReadOnly Property AccountType As EnumAccountType
	ReadOnly Property AccountTypeAsStr As String
	ReadOnly Property Session As vbMAPI_Session
	ReadOnly Property DefaultNewSignature As vbMAPI_OutlookSignature
	ReadOnly Property DefaultReplySignature As vbMAPI_OutlookSignature

	Property DeliveryStore As vbMAPI_Store

End Interface
