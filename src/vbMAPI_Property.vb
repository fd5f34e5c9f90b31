' Declares the COM interface for one property: its numeric tag and symbol name, a settable Object
' Value, and an IsCached flag.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("C70254A7-00C4-4C36-87E5-9C0A78461535")> Public Interface vbMAPI_Property

  ReadOnly Property PropTag() As Integer
  ReadOnly Property PropTagSymbol() As String
  Property Value() As Object
  ReadOnly Property IsCached() As Boolean

  Property Session() As vbMAPI_Session

End Interface
