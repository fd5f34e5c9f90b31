' Declares P/Invoke bindings to kernel32 for allocating raw memory, copying a string into
' unmanaged memory, and finding an exported function, where a module handle from GetModuleHandle
' is what GetProcAddress takes as hModule.
Imports System.Runtime.InteropServices

Namespace vbMAPI_UnmanagedAPIs
    Friend Class NativeMethods

        ' Methods
        <DllImport("kernel32.dll", EntryPoint:="VirtualAlloc")> _
        Friend Shared Function VirtualAlloc(ByVal StartAddr As IntPtr, ByVal Size As IntPtr, ByVal AllocationType As UInt32, ByVal Protect As UInt32) As IntPtr
        End Function

        ''' <summary>
        ''' Source is marshaled as a UTF-16 string and Length counts bytes, so each character takes
        ''' two.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="RtlMoveMemory")> _
        Friend Shared Sub CopyMemoryAnsi(ByVal Destination As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> ByVal Source As String, ByVal Length As IntPtr)
        End Sub

        ''' <summary>
        ''' BestFitMapping off keeps unmappable ANSI characters from being swapped for lookalikes.
        ''' </summary>
        <DllImport("kernel32.dll", EntryPoint:="GetModuleHandleA", BestFitMapping:=False)> _
        Friend Shared Function GetModuleHandle(<MarshalAs(UnmanagedType.LPStr)> ByVal ModuleName As String) As IntPtr
        End Function

        <DllImport("kernel32.dll", EntryPoint:="GetProcAddress", BestFitMapping:=False)> _
        Friend Shared Function GetProcAddress(ByVal hModule As IntPtr, <MarshalAs(UnmanagedType.LPStr)> ByVal ProcName As String) As IntPtr
        End Function
    End Class
End Namespace
