' Stand-in for Tao.Platform.Windows.Wgl on Linux: WGL contexts are GLX contexts on the shared X
' display, handed out as small numbers; a device context is an X window.
Namespace Tao.Platform.Windows

    Public NotInheritable Class Wgl

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Creates a context with the window's visual (RGBA, double buffer, depth 24 when no pixel
        ''' format was set on it). Contexts do not share display lists. Returns 0 on failure.
        ''' </summary>
        Public Shared Function wglCreateContext(ByVal deviceContext As IntPtr) As IntPtr
            Dim visual As Integer
            If Not Glx.WindowVisuals.TryGetValue(deviceContext, visual) Then
                visual = Glx.ChooseVisual(True, True, 24)
                If visual = 0 Then Return IntPtr.Zero
                Glx.SetWindowVisual(deviceContext, visual)
            End If
            Dim context As IntPtr = Glx.glXCreateContext(Glx.Display, Glx.Visuals(visual), IntPtr.Zero, True)
            If context = IntPtr.Zero Then Return IntPtr.Zero
            Dim handle As Integer = Glx.NewHandle()
            Glx.Contexts(handle) = context
            Return New IntPtr(handle)
        End Function

        ''' <summary>Makes the context current on the window; (0, 0) releases the current context.</summary>
        Public Shared Function wglMakeCurrent(ByVal deviceContext As IntPtr, ByVal renderingContext As IntPtr) As Boolean
            Dim context As IntPtr = IntPtr.Zero
            If renderingContext <> IntPtr.Zero AndAlso Not Glx.Contexts.TryGetValue(renderingContext.ToInt32(), context) Then Return False
            If Not Glx.glXMakeCurrent(Glx.Display, If(context = IntPtr.Zero, IntPtr.Zero, deviceContext), context) Then Return False
            Glx.CurrentContext = renderingContext.ToInt32()
            Return True
        End Function

        Public Shared Function wglGetCurrentContext() As IntPtr
            Return New IntPtr(Glx.CurrentContext)
        End Function

        Public Shared Function wglDeleteContext(ByVal renderingContext As IntPtr) As Boolean
            Dim context As IntPtr
            If Not Glx.Contexts.TryGetValue(renderingContext.ToInt32(), context) Then Return False
            If Glx.CurrentContext = renderingContext.ToInt32() Then wglMakeCurrent(IntPtr.Zero, IntPtr.Zero)
            Glx.glXDestroyContext(Glx.Display, context)
            Glx.Contexts.Remove(renderingContext.ToInt32())
            Return True
        End Function

        ''' <summary>Fills count display lists from listBase with the bitmaps of the window's selected X font.</summary>
        Public Shared Function wglUseFontBitmapsA(ByVal deviceContext As IntPtr, ByVal first As Integer, ByVal count As Integer, ByVal listBase As Integer) As Boolean
            Dim font As IntPtr
            If Not Glx.WindowFonts.TryGetValue(deviceContext, font) OrElse Not Glx.Fonts.TryGetValue(font.ToInt32(), font) Then Return False
            Glx.glXUseXFont(font, first, count, listBase)
            Return True
        End Function

    End Class

End Namespace
