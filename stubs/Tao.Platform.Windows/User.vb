' Stand-in for Tao.Platform.Windows.User on Linux/GLX.
Namespace Tao.Platform.Windows

    Public NotInheritable Class User

        Private Sub New()
        End Sub

        ''' <summary>The device context of a window is the X window itself.</summary>
        Public Shared Function GetDC(ByVal windowHandle As IntPtr) As IntPtr
            Return windowHandle
        End Function

        ''' <summary>A window's device context is the window itself: nothing is held to release.</summary>
        Public Shared Function ReleaseDC(ByVal windowHandle As IntPtr, ByVal deviceContext As IntPtr) As Integer
            Return 1
        End Function

    End Class

End Namespace
