' Stand-in for Tao.Platform.Windows.Gdi on Linux/GLX: pixel formats are GLX visuals, a device
' context is an X window, fonts are X core fonts for glXUseXFont.
Namespace Tao.Platform.Windows

    Public NotInheritable Class Gdi

        Public Const PFD_TYPE_RGBA As Byte = 0
        Public Const PFD_MAIN_PLANE As Byte = 0
        Public Const PFD_DOUBLEBUFFER As Integer = 1
        Public Const PFD_DRAW_TO_WINDOW As Integer = 4
        Public Const PFD_SUPPORT_OPENGL As Integer = 32

        Public Structure PIXELFORMATDESCRIPTOR
            Public nSize As Short
            Public nVersion As Short
            Public dwFlags As Integer
            Public iPixelType As Byte
            Public cColorBits As Byte
            Public cDepthBits As Byte
            Public iLayerType As Byte
        End Structure

        Private Sub New()
        End Sub

        ''' <summary>Returns the id of the GLX visual closest to the descriptor, or 0.</summary>
        Public Shared Function ChoosePixelFormat(ByVal deviceContext As IntPtr, ByRef pixelFormatDescriptor As PIXELFORMATDESCRIPTOR) As Integer
            Return Glx.ChooseVisual(pixelFormatDescriptor.iPixelType = PFD_TYPE_RGBA, (pixelFormatDescriptor.dwFlags And PFD_DOUBLEBUFFER) <> 0, pixelFormatDescriptor.cDepthBits)
        End Function

        ''' <summary>
        ''' Keeps the visual for the window's contexts. As on Windows, a window's format is set
        ''' once: a later call keeps the first and succeeds only with the same format.
        ''' </summary>
        Public Shared Function SetPixelFormat(ByVal deviceContext As IntPtr, ByVal pixelFormat As Integer, ByRef pixelFormatDescriptor As PIXELFORMATDESCRIPTOR) As Boolean
            If Glx.WindowVisuals.ContainsKey(deviceContext) Then Return Glx.WindowVisuals(deviceContext) = pixelFormat
            If Not Glx.Visuals.ContainsKey(pixelFormat) Then Return False
            Glx.SetWindowVisual(deviceContext, pixelFormat)
            Return True
        End Function

        Public Shared Function SwapBuffers(ByVal deviceContext As IntPtr) As Boolean
            If deviceContext = IntPtr.Zero Then Return False
            Glx.glXSwapBuffers(Glx.Display, deviceContext)
            Return True
        End Function

        ''' <summary>
        ''' Loads the X core font "fixed" of the nearest size and weight: a negative height is the
        ''' character height, about two pixels less than the X pixel size. The face name and
        ''' underline are not used; a missing size falls back to plain "fixed".
        ''' </summary>
        Public Shared Function CreateFont(ByVal height As Integer, ByVal width As Integer, ByVal escapement As Integer, ByVal orientation As Integer, ByVal weight As Integer, ByVal italic As Boolean, ByVal underline As Boolean, ByVal strikeOut As Boolean, ByVal charSet As Integer, ByVal outputPrecision As Integer, ByVal clipPrecision As Integer, ByVal quality As Integer, ByVal pitchAndFamily As Integer, ByVal typeFace As String) As IntPtr
            Dim pixelSize As Integer = If(height < 0, 2 - height, height)
            Dim name As String = "-*-fixed-" & If(weight >= 600, "bold", "medium") & "-r-*--" & pixelSize & "-*-*-*-*-*-iso8859-1"
            Dim info As IntPtr = Glx.XLoadQueryFont(Glx.Display, name)
            If info = IntPtr.Zero Then info = Glx.XLoadQueryFont(Glx.Display, "fixed")
            If info = IntPtr.Zero Then Return IntPtr.Zero
            ' XFontStruct starts with XExtData* ext_data, then Font fid.
            Dim handle As Integer = Glx.NewHandle()
            Glx.Fonts(handle) = Runtime.InteropServices.Marshal.ReadIntPtr(info, IntPtr.Size)
            Return New IntPtr(handle)
        End Function

        ''' <summary>Selects a font of CreateFont into the window; returns the font selected before.</summary>
        Public Shared Function SelectObject(ByVal deviceContext As IntPtr, ByVal objectHandle As IntPtr) As IntPtr
            Dim previous As IntPtr = IntPtr.Zero
            Glx.WindowFonts.TryGetValue(deviceContext, previous)
            Glx.WindowFonts(deviceContext) = objectHandle
            Return previous
        End Function

        ''' <summary>Forgets a font of CreateFont; the lists already built from it stay.</summary>
        Public Shared Function DeleteObject(ByVal objectHandle As IntPtr) As Boolean
            Return Glx.Fonts.Remove(objectHandle.ToInt32())
        End Function

    End Class

End Namespace
