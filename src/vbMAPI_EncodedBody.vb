' Declares the COM interface for an item body: settable Value and CodePage, with read-only format
' and source.
Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("CABC5235-D479-4311-9FA7-A72BAD82690C")> Public Interface vbMAPI_EncodedBody
  ReadOnly Property BodyFormat() As EnumEncodedBodyFormat
  ReadOnly Property BodySource() As EnumBodySource
  Property Value() As String
  Property CodePage() As Integer


End Interface
