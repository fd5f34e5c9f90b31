Option Explicit On

Imports System.Runtime.InteropServices

' Allows access to properties not exposed by the application's object model. 
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("1EB88735-C168-4165-A325-DD94D6685BAC")> Public Interface vbMAPI_Properties
  Inherits IEnumerable

  ReadOnly Property Count() As Integer

  'Note Default Property
  Default ReadOnly Property Item(ByVal PropTag As EnumMAPIPropTagSymbols) As vbMAPI_Property
  ''' <summary>
  ''' ItemByIndex takes a position. A number given to the default member is read as a property tag
  ''' instead.
  ''' </summary>
  ReadOnly Property ItemByIndex(ByVal Index As Integer) As vbMAPI_Property

  Property Session() As vbMAPI_Session

End Interface
