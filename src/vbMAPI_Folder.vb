' Declares the COM interface for a folder, whose members lead down to its items and subfolders and
' back up to its parent, store and session. Being ComImport and dual, its member order fixes the
' vtable slots, so members must keep their positions.
Imports System.Runtime.InteropServices

''' <summary>
''' Represents a Microsoft Office Outlook folder.
''' </summary>
<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("319931AD-4E8C-4B0B-A619-1FAC4619EF58")> Public Interface vbMAPI_Folder

  ReadOnly Property Properties As vbMAPI_Properties
  Default ReadOnly Property NamedProperties(ByVal PropertySetGUID As String, ByVal ID As Object, ByVal DataType As EnumMAPIPropDataTypes) As vbMAPI_Property
  ReadOnly Property Items As vbMAPI_FolderItems
  ReadOnly Property Folders As vbMAPI_Folders
  ReadOnly Property DefaultItemType() As EnumMessageItemType
  ReadOnly Property DefaultMessageClass As String
  Property ContainerClass As String
  Property Name As String
  Property Description As String
  ReadOnly Property EntryID As String
  ReadOnly Property ParentEntryID As String
  ReadOnly Property StoreEntryID As String
  ReadOnly Property FolderKind As EnumFolderKind
  ReadOnly Property UnReadItemCount As Integer
  ReadOnly Property ContentCount As Integer
  ReadOnly Property SearchKey As String
  ReadOnly Property HasSubfolders As Boolean
  ReadOnly Property Parent As vbMAPI_Folder

  ''' <summary>
  ''' Returns the Store that represents the Storage of the Folder
  ''' </summary>
  ReadOnly Property Store() As vbMAPI_Store
  ReadOnly Property Session As vbMAPI_Session
  ReadOnly Property MAPIOBJECT As Object

  ''' <summary>
  ''' Both optional flags default to True when omitted; pass False to either one to leave subfolders
  ''' or items out of the delete.
  ''' </summary>
  Sub Delete(Optional DeleteSubFolders As Boolean = True, Optional DeleteItems As Boolean = True)

End Interface
