''' <summary>
''' Exposes one shared vbMAPI_Instance for use across this assembly.
''' </summary>
Friend Module vbMAPI_Globals

    Public vbMAPI_Init As New vbMAPI_Instance

End Module
