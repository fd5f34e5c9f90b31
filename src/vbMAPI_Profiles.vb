' Declares the COM collection of profiles, enumerable and indexed by position or name, with a
' read-only DefaultProfile. Add by default adds the default services and shows a dialog.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("D05E449C-44F6-48E6-880B-7D8D72BA000A")> Public Interface vbMAPI_Profiles
  Inherits IEnumerable
  ReadOnly Property Count() As Integer
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_Profile
  ReadOnly Property DefaultProfile() As vbMAPI_Profile

  ReadOnly Property Session() As vbMAPI_Session

  Function Add(ByVal ProfileName As String, _
  Optional AddDefaultServices As Boolean = True, _
  Optional ByVal ShowDialog As Boolean = True, _
  Optional ByVal ParentWindowHandle As Integer = 0 _
) As vbMAPI_Profile


End Interface
