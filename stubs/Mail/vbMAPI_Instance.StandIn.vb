' Stands in for the part of vbMAPI_Instance that loads the library's native engine: here the class factory is the managed stand-in of MailEngine.vb.
Partial Public Class vbMAPI_Instance
    Public Sub New()
        m_ClassFactory = New MailClassFactory()
    End Sub
End Class
