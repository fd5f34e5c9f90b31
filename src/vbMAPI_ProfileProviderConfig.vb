' Declares the COM interface that holds settable provider settings such as display name, mailbox
' DN and server. Execute defaults to no dialog and a zero parent window handle, and returns a
' provider interface.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("BA773942-573B-4700-832E-403F30787B49")> Public Interface vbMAPI_ProfileProviderConfig

  ' _____ Default Property ______
  Default ReadOnly Property Properties(ByVal PropTag As EnumMAPIPropTagSymbols) As vbMAPI_Property

  Property DisplayName() As String

  Property MailboxDN() As String
  Property Server() As String
  Property ServerDN() As String
  ReadOnly Property Session() As vbMAPI_Session

  Function Execute(Optional ByVal ShowDialog As Boolean = False, Optional ByVal ParentWindowHandle As Integer = 0) As vbMAPI_ProfileProvider

End Interface
