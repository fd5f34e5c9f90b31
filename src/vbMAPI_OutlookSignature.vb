' Declares the COM interface for one signature: a read-only name and RTF, HTML, full HTML and
' plain-text forms, plus SetupAttachments, which takes a mail item.
Option Explicit On

Imports System.Runtime.InteropServices

<ComImport(), InterfaceType(ComInterfaceType.InterfaceIsDual), Guid("4774B11B-0E46-402E-982E-2A3B75739790")> Public Interface vbMAPI_OutlookSignature
  ReadOnly Property Name() As String
  ReadOnly Property RTF() As String
  ReadOnly Property HTML() As String
  ReadOnly Property FullHTML As String
  ReadOnly Property PlainText() As String
  ReadOnly Property Session As vbMAPI_Session

  Sub SetupAttachments(ByVal MailItem As vbMAPI_MailItem)

End Interface
