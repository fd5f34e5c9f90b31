' Stands in for the vbMAPI_Store declaration missing from the library's .NET declarations: only the member the add-in calls.
Imports System.Runtime.InteropServices

''' <summary>
''' One message store. The add-in only asks it for its Outbox.
''' </summary>
<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("148BD45F-37F4-4A0B-9B44-355A1858866F")>
Public Interface vbMAPI_Store
	Function GetDefaultFolder(FolderType As EnumDefaultFolderType) As vbMAPI_Folder
End Interface
