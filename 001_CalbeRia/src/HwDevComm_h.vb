Imports System.Runtime.InteropServices
Module HwDevComm_h

    ''' <summary>
    ''' pRecvBuf is marshalled as an ANSI BSTR, and pRecvLen is passed by reference.
    ''' </summary>
    Public Declare Function HwDev_Execute Lib "HwDevComm.dll" (ByRef pDevInfoBuf As String, ByVal nDevInfoLen As Integer, ByRef pSendBuf As String, ByVal nSendLen As Integer, <MarshalAs(UnmanagedType.AnsiBStr)> ByRef pRecvBuf As String, ByRef pRecvLen As Integer, ByVal pFuncTotalDone As Integer) As Short
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Int32, ByVal Source As Int32, ByVal Length As Int32)

    '
    ' Necesario para que el tipo de dato String funcione correctamente
    ' en el entorno de ejecución del framework .Net
    '
    Public Function VarPtr(ByVal e As Object) As Integer
        Dim gch As GCHandle = GCHandle.Alloc(e, GCHandleType.Pinned)
        ' In a 64-bit process, ToInt32 throws OverflowException if the address exceeds Int32.
        Dim pobj As Integer = gch.AddrOfPinnedObject().ToInt32()
        gch.Free()
        Return pobj
    End Function

End Module
