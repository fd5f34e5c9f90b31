Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' A COM dual interface for an enumerable collection of a session's profile providers, which can be
''' looked up by position or name and can start configuring a new provider.
''' </summary>
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("70EBA4B8-24B8-4434-8F76-181995995B80")> Public Interface vbMAPI_ProfileProviders
  Inherits IEnumerable
  ReadOnly Property Count() As Integer
  ''' <summary>
  ''' Because this is the Default property, callers can write providers(x); the Object parameter
  ''' lets x be either an index or a name.
  ''' </summary>
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_ProfileProvider

  ReadOnly Property Session() As vbMAPI_Session

  ''' <summary>
  ''' ConfigureNew returns a vbMAPI_ProfileProviderConfig, whose Execute yields the
  ''' vbMAPI_ProfileProvider.
  ''' </summary>
  Function ConfigureNew(ByVal NewProviderName As String) As vbMAPI_ProfileProviderConfig

End Interface
