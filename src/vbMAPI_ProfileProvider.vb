' Declares the COM interface for a provider, with access by property tag and by named property, a
' settable display name and UID, read-only provider, DLL and service names, integer resource flags
' and type, and Delete.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("EC24C048-34EC-49C2-A624-B54E53129B75")> Public Interface vbMAPI_ProfileProvider

  ReadOnly Property Properties As vbMAPI_Properties
  Default ReadOnly Property NamedProperties(ByVal PropertySetGUID As String, ByVal ID As Object, ByVal DataType As EnumMAPIPropDataTypes) As vbMAPI_Property

  Property DisplayName() As String
  ReadOnly Property ProviderDisplay() As String
  ReadOnly Property ProviderDllName() As String
  ReadOnly Property ServiceName() As String
  ReadOnly Property ResourceFlags() As Integer

  ReadOnly Property ResourceType() As Integer

  ReadOnly Property Session As vbMAPI_Session

  Sub Delete()
  Property UID As String

End Interface
