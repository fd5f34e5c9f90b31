Option Strict On

Imports System.Runtime.InteropServices

' As the name suggests this object tends to represent a named recipient.  But the named recipient is unresolved.
' Therefore it may not properly address the recipient until such time that it has been resolved.

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("94170F99-B625-48DF-821B-2006646A0859")> Public Interface vbMAPI_Recipient

  Property Name() As String ' Name of recipient
  Property EmailAddress() As String
  Property EntryID() As String 'This property will return an empty string for sender and recipient objects that have not been resolved.
  Property RecipientType() As EnumRecipientType ' Type of Recipient
  Property AddressType() As String

  Property Flags() As Integer

  Property ObjectType() As Integer

  ReadOnly Property SearchKey() As String   'A binary search key that represents the recipient

  Property DisplayType() As EnumAddressDisplayType
  Property SendRichInfo() As Boolean

  Sub Delete()
  ReadOnly Property IsResolved() As Boolean
  ''' <summary>
  ''' ShowDialog defaults to True, so code without UI passes False. The Boolean result reports the
  ''' outcome, so check it rather than assume success.
  ''' </summary>
  Function Resolve(Optional ByVal ShowDialog As Boolean = True, Optional ByVal ParentWndHandle As Integer = 0) As Boolean
  ''' <summary>
  ''' ResolveOneOff returns nothing; read IsResolved afterwards.
  ''' </summary>
  Sub ResolveOneOff()

  ReadOnly Property Session() As vbMAPI_Session
  Property AddressEntry() As vbMAPI_AddressEntry

End Interface
