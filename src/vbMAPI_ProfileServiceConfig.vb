' Declares the COM interface for a service's settings: a default indexer by property tag, the PST
' file path, passwords, encryption type and remember flag, and Exchange user and server names.
' Execute defaults to ShowUI_Never and a zero parent window handle when arguments are omitted.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("7DE28C4F-06BB-4DE7-B2A9-C9D79714B008")> Public Interface vbMAPI_ProfileServiceConfig

  ' Represent the (Stored) Service configurable properties.

  ' _____ Default Property ______
  Default ReadOnly Property Properties(ByVal PropTag As EnumMAPIPropTagSymbols) As vbMAPI_Property

  ' Settings for PST Service
  Property DisplayName As String

  Property PST_FilePath() As String
  Property PST_OpenPassword() As String
  Property PST_NewPassword() As String
  Property PST_EncryptionType() As EnumPSTEncryptionType
  Property PST_RememberPassword() As Boolean

  '–– FOR EXCHANGE SERVER ONLY ––
  Property EX_UnresolvedUsername() As String
  Property EX_UnresolvedServer() As String

  ReadOnly Property Session() As vbMAPI_Session

  Sub Execute(Optional ByVal ShowUI As EnumShowUI = EnumShowUI.ShowUI_Never, Optional ByVal ParentWindowHandle As Integer = 0)

End Interface
