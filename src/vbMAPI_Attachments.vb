' Declares a COM collection of attachments. It can be walked with For Each, read through a default
' Item by index or name, and grown with Add or AddBlank.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("7F78DF2D-E6A7-4BF9-85E8-4D42EFA85074")>
Public Interface vbMAPI_Attachments
	Inherits System.Collections.IEnumerable
	ReadOnly Property Count As Integer
	Default ReadOnly Property Item(IndexOrName As Object) As vbMAPI_Attachment

	''' <summary>
	''' By default, Add attaches Source by value, and Position -1 is passed. These defaults are
	''' compiled into each caller.
	''' </summary>
	Function Add(Source As String, Optional Type_ As EnumAttachmentMethod = EnumAttachmentMethod.AttachmentMethod_ByValue, Optional Position As Integer = -1, Optional DisplayName As String = "") As vbMAPI_Attachment
	Function AddBlank(DisplayFilename As String, Optional Position As Integer = -1, Optional DisplayName As String = "") As vbMAPI_Attachment
	Property [Session] As vbMAPI_Session

End Interface
