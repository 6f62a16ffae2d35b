' Stand-in for the Tao.Platform.Windows assembly of the Tao Framework: the few User, Gdi and Wgl
' calls that this program makes, done with GLX on X11. Under Mono's Windows Forms a control's
' Handle is its X window, so that window serves as the device context.
Namespace Tao.Platform.Windows

    Public Class User

        Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
            Return hWnd
        End Function

    End Class

    Public Class Gdi

        Public Const PFD_DOUBLEBUFFER As Integer = &H1
        Public Const PFD_DRAW_TO_WINDOW As Integer = &H4
        Public Const PFD_SUPPORT_OPENGL As Integer = &H20
        Public Const PFD_TYPE_RGBA As Byte = 0
        Public Const PFD_MAIN_PLANE As Byte = 0

        Public Structure PIXELFORMATDESCRIPTOR
            Public nSize As Short
            Public nVersion As Short
            Public dwFlags As Integer
            Public iPixelType As Byte
            Public cColorBits As Byte
            Public cDepthBits As Byte
            Public iLayerType As Byte
        End Structure

        ''' <summary>
        ''' Opens the display connection and picks a visual for the descriptor. Returns 1, or 0 when
        ''' no visual fits.
        ''' </summary>
        Public Shared Function ChoosePixelFormat(ByVal hDC As IntPtr, ByRef pfd As PIXELFORMATDESCRIPTOR) As Integer
            Dim attributes As New List(Of Integer)
            If Glx.Display = IntPtr.Zero Then Glx.Display = Glx.XOpenDisplay(IntPtr.Zero)
            If pfd.iPixelType = PFD_TYPE_RGBA Then attributes.Add(Glx.GLX_RGBA)
            If (pfd.dwFlags And PFD_DOUBLEBUFFER) <> 0 Then attributes.Add(Glx.GLX_DOUBLEBUFFER)
            attributes.AddRange({Glx.GLX_DEPTH_SIZE, pfd.cDepthBits, 0})
            Glx.Visual = Glx.glXChooseVisual(Glx.Display, Glx.XDefaultScreen(Glx.Display), attributes.ToArray())
            Return If(Glx.Visual = IntPtr.Zero, 0, 1)
        End Function

        Public Shared Function SetPixelFormat(ByVal hDC As IntPtr, ByVal iPixelFormat As Integer, ByRef pfd As PIXELFORMATDESCRIPTOR) As Boolean
            Return iPixelFormat <> 0 And Glx.Visual <> IntPtr.Zero
        End Function

        Public Shared Function SwapBuffers(ByVal hDC As IntPtr) As Boolean
            Glx.glXSwapBuffers(Glx.Display, hDC)
            Return True
        End Function

    End Class

    Public Class Wgl

        Public Shared Function wglCreateContext(ByVal hDC As IntPtr) As IntPtr
            Return Glx.glXCreateContext(Glx.Display, Glx.Visual, IntPtr.Zero, 1)
        End Function

        ''' <summary>
        ''' Zero handles release the current context.
        ''' </summary>
        Public Shared Function wglMakeCurrent(ByVal hDC As IntPtr, ByVal hGLRC As IntPtr) As Boolean
            Return Glx.glXMakeCurrent(Glx.Display, hDC, hGLRC) <> 0
        End Function

        Public Shared Function wglDeleteContext(ByVal hGLRC As IntPtr) As Boolean
            Glx.glXDestroyContext(Glx.Display, hGLRC)
            Return True
        End Function

    End Class

    Friend Module Glx

        Public Const GLX_RGBA As Integer = 4
        Public Const GLX_DOUBLEBUFFER As Integer = 5
        Public Const GLX_DEPTH_SIZE As Integer = 12

        Public Display As IntPtr                                'X display connection of the render thread
        Public Visual As IntPtr                                 'XVisualInfo chosen by ChoosePixelFormat

        Public Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
        Public Declare Function XDefaultScreen Lib "libX11.so.6" (ByVal display As IntPtr) As Integer
        Public Declare Function glXChooseVisual Lib "libGL.so.1" (ByVal display As IntPtr, ByVal screen As Integer, ByVal attributes() As Integer) As IntPtr
        Public Declare Function glXCreateContext Lib "libGL.so.1" (ByVal display As IntPtr, ByVal visual As IntPtr, ByVal shareList As IntPtr, ByVal direct As Integer) As IntPtr
        Public Declare Function glXMakeCurrent Lib "libGL.so.1" (ByVal display As IntPtr, ByVal drawable As IntPtr, ByVal context As IntPtr) As Integer
        Public Declare Sub glXDestroyContext Lib "libGL.so.1" (ByVal display As IntPtr, ByVal context As IntPtr)
        Public Declare Sub glXSwapBuffers Lib "libGL.so.1" (ByVal display As IntPtr, ByVal drawable As IntPtr)

    End Module

End Namespace
