''' <summary>
''' Reads a null-terminated UTF-16 string from an unmanaged address, sizing it with lstrlenW before
''' copying it with the marshaller.
''' </summary>
Module basPointerTo
    Declare Sub CopyMemoryS Lib "kernel32" Alias "RtlMoveMemory" (ByRef Dest As String, ByRef Src As Integer, ByVal Length As Integer)
    Private Declare Function lstrlenW Lib "kernel32" (ByVal lpString As Integer) As Integer

    Function PtrStr(ByRef lngPtr As Integer) As String
        Dim lngBytes As Integer, strString As String
        Dim ret As String = ""
        ' A zero pointer, or a zero length, returns an empty string.
        If lngPtr Then
            lngBytes = lstrlenW(lngPtr) * 2

            If lngBytes Then
                strString = System.Runtime.InteropServices.Marshal.PtrToStringUni(New IntPtr(lngPtr), lngBytes \ 2)
                ret = Replace(strString, Chr(0), "")
            End If
        End If
        Return ret
    End Function
End Module
