' Stand-in for Tao.Platform.Windows on Linux: the X display, GLX and Xlib entry points and the
' handle tables behind Gdi, Wgl and User. Device contexts are the X windows themselves (a Mono
' control's Handle is its X window); pixel formats are GLX visual ids; GL contexts and fonts are
' small numbers, since the callers keep them in Integer variables.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Namespace Tao.Platform.Windows

    Friend NotInheritable Class Glx

        Private Const GLX_RGBA As Integer = 4
        Private Const GLX_DOUBLEBUFFER As Integer = 5
        Private Const GLX_DEPTH_SIZE As Integer = 12

        Private Shared m_display As IntPtr

        ' Visuals returned by glXChooseVisual, by visual id; the visual set on each window.
        Friend Shared ReadOnly Visuals As New Dictionary(Of Integer, IntPtr)
        Friend Shared ReadOnly WindowVisuals As New Dictionary(Of IntPtr, Integer)
        ' GL contexts and X fonts by handle; the font selected into each window.
        Friend Shared ReadOnly Contexts As New Dictionary(Of Integer, IntPtr)
        Friend Shared ReadOnly Fonts As New Dictionary(Of Integer, IntPtr)
        Friend Shared ReadOnly WindowFonts As New Dictionary(Of IntPtr, IntPtr)
        Friend Shared CurrentContext As Integer
        Friend Shared LastHandle As Integer

        ''' <summary>
        ''' The X connection of Mono's Windows Forms, so that GL requests reach the server in order
        ''' with the creation and painting of the windows; a new connection to $DISPLAY otherwise.
        ''' </summary>
        Friend Shared ReadOnly Property Display As IntPtr
            Get
                If m_display = IntPtr.Zero Then
                    Dim xplatui As Type = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms")
                    If xplatui IsNot Nothing Then
                        m_display = CType(xplatui.GetField("DisplayHandle", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), IntPtr)
                    End If
                    If m_display = IntPtr.Zero Then m_display = XOpenDisplay(Nothing)
                End If
                Return m_display
            End Get
        End Property

        ''' <summary>Returns the id of a visual with RGBA, double buffer and depth buffer as asked, or 0.</summary>
        Friend Shared Function ChooseVisual(ByVal rgba As Boolean, ByVal doubleBuffer As Boolean, ByVal depthBits As Integer) As Integer
            Dim attributes As New List(Of Integer)
            If rgba Then attributes.Add(GLX_RGBA)
            If doubleBuffer Then attributes.Add(GLX_DOUBLEBUFFER)
            attributes.Add(GLX_DEPTH_SIZE)
            attributes.Add(depthBits)
            attributes.Add(0)
            Dim info As IntPtr = glXChooseVisual(Display, XDefaultScreen(Display), attributes.ToArray())
            If info = IntPtr.Zero Then Return 0
            ' XVisualInfo starts with Visual* visual, then VisualID visualid.
            Dim id As Integer = CInt(Marshal.ReadInt64(info, IntPtr.Size))
            If Not Visuals.ContainsKey(id) Then Visuals(id) = info
            Return id
        End Function

        ''' <summary>
        ''' Fixes the visual of the window's contexts, and stops Windows Forms painting the control
        ''' over the GL image: Mono copies a double-buffered control's buffer onto the window after
        ''' its Paint handlers, and fills the background of a control that is not opaque before them.
        ''' </summary>
        Friend Shared Sub SetWindowVisual(ByVal window As IntPtr, ByVal visual As Integer)
            WindowVisuals(window) = visual
            Dim control As Control = Control.FromHandle(window)
            If control Is Nothing Then Return
            Dim setStyle As Reflection.MethodInfo = GetType(Control).GetMethod("SetStyle", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            setStyle.Invoke(control, New Object() {ControlStyles.OptimizedDoubleBuffer Or ControlStyles.DoubleBuffer, False})
            setStyle.Invoke(control, New Object() {ControlStyles.Opaque, True})
        End Sub

        Friend Shared Function NewHandle() As Integer
            LastHandle += 1
            Return LastHandle
        End Function

        <DllImport("libX11.so.6")>
        Private Shared Function XOpenDisplay(ByVal name As String) As IntPtr
        End Function

        <DllImport("libX11.so.6")>
        Private Shared Function XDefaultScreen(ByVal display As IntPtr) As Integer
        End Function

        <DllImport("libX11.so.6")>
        Friend Shared Function XLoadQueryFont(ByVal display As IntPtr, ByVal name As String) As IntPtr
        End Function

        <DllImport("libGL.so.1")>
        Private Shared Function glXChooseVisual(ByVal display As IntPtr, ByVal screen As Integer, ByVal attributes As Integer()) As IntPtr
        End Function

        <DllImport("libGL.so.1")>
        Friend Shared Function glXCreateContext(ByVal display As IntPtr, ByVal visual As IntPtr, ByVal shareList As IntPtr, ByVal direct As Boolean) As IntPtr
        End Function

        <DllImport("libGL.so.1")>
        Friend Shared Sub glXDestroyContext(ByVal display As IntPtr, ByVal context As IntPtr)
        End Sub

        <DllImport("libGL.so.1")>
        Friend Shared Function glXMakeCurrent(ByVal display As IntPtr, ByVal drawable As IntPtr, ByVal context As IntPtr) As Boolean
        End Function

        <DllImport("libGL.so.1")>
        Friend Shared Sub glXSwapBuffers(ByVal display As IntPtr, ByVal drawable As IntPtr)
        End Sub

        <DllImport("libGL.so.1")>
        Friend Shared Sub glXUseXFont(ByVal font As IntPtr, ByVal first As Integer, ByVal count As Integer, ByVal listBase As Integer)
        End Sub

    End Class

End Namespace
