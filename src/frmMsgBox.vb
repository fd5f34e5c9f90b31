''' <summary>
''' Status window shown modeless while a long step runs. The caller sets the caption and the text
''' of LblMessage, then calls Refresh so the text is drawn before the work starts.
''' </summary>
Public Class frmMsgBox

End Class
