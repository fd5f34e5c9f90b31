' Declares the COM interface for a profile, whose name and default flag are settable. Services
' leads to its services, and profile sections are opened as property collections, either the
' global one or one chosen by a UID string.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("27E80728-D066-410E-81CD-7456CAD88DCA")> Public Interface vbMAPI_Profile
  ' This Class Represents an Outlook Profile.

  Property Name As String
  Property IsDefault As Boolean
  Sub Delete()

  ReadOnly Property Services() As vbMAPI_ProfileServices

  ReadOnly Property GlobalProfileSection As vbMAPI_Properties
  Function OpenProfileSection(ByVal MapiUIDAsStr As String) As vbMAPI_Properties

End Interface
