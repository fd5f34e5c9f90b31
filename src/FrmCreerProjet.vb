' Declares the public class FrmCreerProjet, whose body here defines no members.
Imports Microsoft.Office.Interop
Public Class FrmCreerProjet
End Class
