' Declares the COM collection of accounts. Inheriting IEnumerable lets callers walk it with For
' Each, and Item takes an index, a name or a send stamp through one Object argument.
Imports System.Runtime.InteropServices

<ComImport>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
<Guid("31033273-2788-4D12-806B-1D226167A1A1")>
Public Interface vbMAPI_Accounts
	Inherits System.Collections.IEnumerable
	ReadOnly Property Count As Integer
	Default ReadOnly Property Item(IndexOrNameOrSendStamp As Object) As vbMAPI_Account
	ReadOnly Property Session As vbMAPI_Session
	ReadOnly Property DefaultMailAccount As vbMAPI_Account

	''' <summary>
	''' VB writes optional defaults into each compiled call, so changing a default here does not
	''' change callers that are already built.
	''' </summary>
	Sub DisplayAccountList(Optional ParentWindowHandle As Integer = 0, Optional ActiveTab As EnumAccountListTab = EnumAccountListTab.AccountListTab_Email)
	Sub DisplayNewAccountWizard(Optional ParentWindowHandle As Integer = 0)

End Interface
