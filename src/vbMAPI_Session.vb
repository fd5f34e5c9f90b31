' Stands in for the vbMAPI_Session declaration missing from the library's .NET declarations: only the members the add-in calls.
Imports System.Runtime.InteropServices

''' <summary>
''' A mail session. LogOn must come first; the add-in calls it bare, and with the default profile,
''' no password, the profile dialog, a new session, no parent window and mail on.
''' </summary>
<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("58C9F05D-2E1C-45AC-8049-61986FF22DCA")>
Public Interface vbMAPI_Session
	ReadOnly Property Accounts As vbMAPI_Accounts
	ReadOnly Property Stores As vbMAPI_Stores
	ReadOnly Property OutlookSignatures As vbMAPI_OutlookSignatures
	Sub LogOn(Optional ProfileName As Object = Nothing, Optional Password As Object = Nothing, Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing, Optional ParentWindowHandle As Object = Nothing, Optional NoMail As Object = Nothing)
End Interface
