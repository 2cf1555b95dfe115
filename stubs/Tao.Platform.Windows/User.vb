' Stand-in for Tao.Platform.Windows.User on Linux/GLX.
Namespace Tao.Platform.Windows

    Public NotInheritable Class User

        Private Sub New()
        End Sub

        ''' <summary>The device context of a window is the X window itself.</summary>
        Public Shared Function GetDC(ByVal windowHandle As IntPtr) As IntPtr
            Return windowHandle
        End Function

    End Class

End Namespace
