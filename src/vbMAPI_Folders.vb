Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Inherits IEnumerable so For Each can walk the subfolders.
''' </summary>
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("47F0BAEB-6693-4160-B874-B029B5437FB3")> Public Interface vbMAPI_Folders
  Inherits IEnumerable

  ReadOnly Property Count() As Integer 'Returns the number of items contained in the collection.
  Default ReadOnly Property Item(ByVal IndexOrName As Object) As vbMAPI_Folder ' Default Member. Returns the item by index or by name
  ReadOnly Property Session As vbMAPI_Session

  ''' <summary>
  ''' Add takes only a name and returns the folder as vbMAPI_Folder.
  ''' </summary>
  Function Add(ByVal FolderName As String) As vbMAPI_Folder

End Interface
