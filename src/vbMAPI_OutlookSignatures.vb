' Declares the COM collection of signatures, enumerable with For Each through IEnumerable and
' indexed by position or name, with a read-only DefaultNewSignature and a settable
' DefaultReplySignature.
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("38CA331D-E68F-40AE-B797-76B85F2D59FD")> Public Interface vbMAPI_OutlookSignatures
  Inherits IEnumerable

  ReadOnly Property Count() As Integer
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_OutlookSignature
  ReadOnly Property Session() As vbMAPI_Session
  ReadOnly Property DefaultNewSignature() As vbMAPI_OutlookSignature
  Property DefaultReplySignature() As vbMAPI_OutlookSignature


End Interface
