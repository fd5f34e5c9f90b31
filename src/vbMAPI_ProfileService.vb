' Declares the COM interface for one service in a profile. From it a caller reaches its Providers,
' its settings object through Configure, its owning collection through Parent and the profile
' through Profile. Properties, the named-property indexer and the settable DisplayName and UID
' give direct property access.
Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("383C8F55-EF4B-4F95-B59A-33912DC0CA2D")> Public Interface vbMAPI_ProfileService

  ReadOnly Property Properties As vbMAPI_Properties
  Default ReadOnly Property NamedProperties(ByVal PropertySetGUID As String, ByVal ID As Object, ByVal DataType As EnumMAPIPropDataTypes) As vbMAPI_Property

  Property DisplayName As String
  ReadOnly Property ServiceName As String
  ReadOnly Property ServiceEntryName As String
  ReadOnly Property ServiceDLLName As String
  ReadOnly Property ServiceSupportFiles As String
  ReadOnly Property ResourceFlags As Integer

  ReadOnly Property Session() As vbMAPI_Session
  ReadOnly Property Parent As vbMAPI_ProfileServices
  ReadOnly Property Profile As vbMAPI_Profile
  ReadOnly Property Configure() As vbMAPI_ProfileServiceConfig

  Sub Delete()
  ReadOnly Property Providers() As vbMAPI_ProfileProviders

  Property UID As String

End Interface
