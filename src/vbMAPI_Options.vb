' Declares the COM interface holding a set of settable options, such as the address resolution
' mode, the fallback window handle and the collection base.
Option Explicit On
Imports System.Runtime.InteropServices


<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("3B9E84BD-71DC-4AAC-98D1-1D58BF82B69A")> Public Interface vbMAPI_Options

  Property AutoResolveMode As EnumAutoResolveMode
  Property FallbackWindowHandle As EnumWindowHandleConstants
  Property CollectionBase As Integer
  Property ForceInternalConversionOfEmbeddedHTML As Boolean
  Property ParseSignatureLocalImages As Boolean

End Interface
