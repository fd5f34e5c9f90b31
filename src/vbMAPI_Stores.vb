' Stands in for the vbMAPI_Stores declaration missing from the library's .NET declarations: only the member the add-in calls.
Imports System.Runtime.InteropServices

''' <summary>
''' The session's message stores. The add-in picks one by the sending account's name.
''' </summary>
<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("AA523646-8E2C-4FB6-A12F-10737F2472D7")>
Public Interface vbMAPI_Stores
	Default ReadOnly Property Item(Index As Object) As vbMAPI_Store
End Interface
