''' <summary>
''' Progress bar window shown modeless during long loops. The caller sets the caption and the bar's
''' range and step, then calls PerformStep once per item.
''' </summary>
Public Class frmBarreAvancement

End Class
