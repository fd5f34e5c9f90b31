' Stands in for the vbMAPI_Session declaration missing from the library's .NET declarations: only the members the add-in calls.
Imports System.Runtime.InteropServices

''' <summary>
''' A mail session. LogOn must come first; the add-in calls it bare and with six arguments
''' ("", "", True, True, 0, False), whose meaning the add-in does not rely on.
''' </summary>
<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("58C9F05D-2E1C-45AC-8049-61986FF22DCA")>
Public Interface vbMAPI_Session
	ReadOnly Property Accounts As vbMAPI_Accounts
	ReadOnly Property Stores As vbMAPI_Stores
	ReadOnly Property OutlookSignatures As vbMAPI_OutlookSignatures
	Sub LogOn(Optional p1 As Object = Nothing, Optional p2 As Object = Nothing, Optional p3 As Object = Nothing, Optional p4 As Object = Nothing, Optional p5 As Object = Nothing, Optional p6 As Object = Nothing)
End Interface
