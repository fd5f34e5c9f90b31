' Forwards creation of sessions and Outlook wrappers to its class factory, so callers get vbMAPI
' objects through this one instance.
Partial Public Class vbMAPI_Instance

    Private m_ClassFactory As vbMAPI_ClassFactory

    <DebuggerStepThrough()>
    Public Function NewSession() As vbMAPI_Session
        NewSession = m_ClassFactory.NewSession()
    End Function

    <DebuggerStepThrough()>
    Public Function NewOutlookWrapper(ByVal OutlookObject As Object, Optional ByVal NoSave As Boolean = False) As vbMAPI_MailItem
        NewOutlookWrapper = m_ClassFactory.NewOutlookWrapper(OutlookObject, NoSave)
    End Function
End Class
