' Declares the COM collection of a profile's services, enumerable with For Each and indexed by
' position or name. Add takes a service name and a display name, and by default shows no dialog.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("3EC9C7F2-DB5E-430D-8EBB-FD0739D41840")> Public Interface vbMAPI_ProfileServices
  Inherits IEnumerable

  ReadOnly Property Count() As Integer
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_ProfileService
  ReadOnly Property Session() As vbMAPI_Session

  ReadOnly Property Parent() As vbMAPI_Profile

  Function Add(ByVal ServiceName As String, ByVal DisplayName As String, _
    Optional ByVal ShowDialog As Boolean = False, _
    Optional ByVal ParentWindowHandle As Integer = 0) As vbMAPI_ProfileService

End Interface
