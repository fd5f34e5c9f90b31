Option Strict On
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("D6FAB933-DD96-45DC-A8D1-B07B2DD8436D")> Public Interface vbMAPI_FolderItems
  Inherits IEnumerable

  ReadOnly Property Count() As Integer 'Returns the number of items contained in the collection.
  ''' <summary>
  ''' Every item comes back typed as vbMAPI_MailItem whatever the folder holds. Cast it to reach
  ''' contact or appointment members.
  ''' </summary>
  Default ReadOnly Property Item(ByVal IndexOrSubject As Object) As vbMAPI_MailItem ' Default Member

  ' Adds a new item to the collection.
  Function Add(Optional ByVal ItemType As Object = Nothing) As vbMAPI_MailItem

  ''' <summary>
  ''' Session has a setter here, unlike most collections.
  ''' </summary>
  Property Session As vbMAPI_Session

End Interface
