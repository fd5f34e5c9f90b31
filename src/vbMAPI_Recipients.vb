Option Explicit On

Imports System.Runtime.InteropServices

' The Recipients Class brings the unresolved Recipient into a Validated Addressee
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("35BF620B-423B-4115-B9C6-EB2C083AE801")> Public Interface vbMAPI_Recipients
  Inherits IEnumerable

  ReadOnly Property Count() As Integer 'Returns the number of items contained in the collection.
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_Recipient 'Default Member 'Returns a single address recipient, either by position (IndexOrName as Integer) or by name (IndexOrName as String).

  ''' <summary>
  ''' Add takes either a name or an object through one Object parameter, and RecipientType defaults
  ''' to Recipient_TO. AddEx takes name, address and address type as separate strings.
  ''' </summary>
  Function Add(Optional ByVal NameOrObject As Object = Nothing, Optional ByVal RecipientType As EnumRecipientType = EnumRecipientType.Recipient_TO) As vbMAPI_Recipient
  Function AddEx(ByVal Name As String, Optional ByVal Address As String = "", Optional ByVal AddressType As String = "", Optional ByVal RecipientType As EnumRecipientType = EnumRecipientType.Recipient_TO) As vbMAPI_Recipient

  ReadOnly Property Session() As vbMAPI_Session

  ''' <summary>
  ''' ForceResolution is True unless passed, and NumRecipGroups defaults to -1. ParentWindowHandle 0
  ''' is the default, as in ResolveAll, whose ShowDialog defaults to True.
  ''' </summary>
  Sub ShowAddressBook(Optional ByVal Title As String = "", Optional ByVal OneAddress As Boolean = False,
Optional ByVal ForceResolution As Boolean = True, Optional ByVal NumRecipGroups As Integer = -1,
Optional ByVal ToCaption As String = "", Optional ByVal CcCaption As String = "",
Optional ByVal BccCaption As String = "", Optional ByVal ParentWindowHandle As Integer = 0)

  'Check and return Boolean
  Function ResolveAll(Optional ByVal ShowDialog As Boolean = True, Optional ByVal ParentWindowHandle As Integer = 0) As Boolean
  Sub Clear()


End Interface
