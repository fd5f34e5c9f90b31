' Declares a COM attachment. Its content can be read or written as text, ANSI text or a byte
' array, read as a stream, saved to a path, or opened as an embedded message. Delete removes it.
' Slot order must match the COM interface.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("E1BC274F-077F-48C9-A499-AE3C897E8577")>
Public Interface vbMAPI_Attachment
	ReadOnly Property Properties As vbMAPI_Properties
	Default ReadOnly Property NamedProperties(PropertySetGUID As String, ID As Object, DataType As EnumMAPIPropDataTypes) As vbMAPI_Property

	ReadOnly Property AttachmentNumber As Integer
	Property DisplayName As String
	Property FileName As String
	Property Hidden As Boolean
	ReadOnly Property PathName As String
	Property Position As Integer
	ReadOnly Property Size As Integer
	''' <summary>
	''' The trailing underscore keeps this name apart from the Type keyword.
	''' </summary>
	ReadOnly Property Type_ As Integer

	''' <summary>
	''' These times are Double, unlike the DateTime times on item interfaces.
	''' </summary>
	ReadOnly Property CreationTime As Double
	ReadOnly Property LastModificationTime As Double
	Property ContentID As String
	Property ContentMIMEType As String
	Property ContentLocation As String
	Property IsContactPhoto As Boolean
	Property Flags As Integer
	ReadOnly Property FileSize As Integer
	Sub SaveAsFile(FilePath As String)

	''' <summary>
	''' The stream and the byte array are typed as Object, so callers must cast them.
	''' </summary>
	ReadOnly Property DataAsStream As Object
	Property DataAsText As String
	Property DataAsTextAnsi As String
	Property DataAsByteArray As Object
	ReadOnly Property Session As vbMAPI_Session
	''' <summary>
	''' An embedded message is always exposed as a vbMAPI_MailItem.
	''' </summary>
	ReadOnly Property EmbeddedMessage As vbMAPI_MailItem
	ReadOnly Property MAPIOBJECT As Object

	Sub Delete()
End Interface
