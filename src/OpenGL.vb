Imports Tao.Platform.Windows

Module OpenGL

    Private hRC As IntPtr                                       'Rendering context

    ''' <summary>
    ''' Sets a double-buffered RGBA pixel format with a depth buffer on the device context, and
    ''' makes a new rendering context current on the calling thread.
    ''' </summary>
    Public Sub EnableOpenGL(ByVal hDC As IntPtr)

        Dim pfd As New Gdi.PIXELFORMATDESCRIPTOR                'Pixel format descriptor
        Dim iFormat As Integer                                  'Pixel format chosen for the descriptor

        pfd.nSize = Runtime.InteropServices.Marshal.SizeOf(pfd)
        pfd.nVersion = 1
        pfd.dwFlags = Gdi.PFD_DRAW_TO_WINDOW Or Gdi.PFD_SUPPORT_OPENGL Or Gdi.PFD_DOUBLEBUFFER
        pfd.iPixelType = Gdi.PFD_TYPE_RGBA
        pfd.cColorBits = 24
        pfd.cDepthBits = 16
        pfd.iLayerType = Gdi.PFD_MAIN_PLANE
        iFormat = Gdi.ChoosePixelFormat(hDC, pfd)               'Find the closest pixel format
        Gdi.SetPixelFormat(hDC, iFormat, pfd)                   'Set it on the device context

        hRC = Wgl.wglCreateContext(hDC)                         'Create the rendering context
        Wgl.wglMakeCurrent(hDC, hRC)                            'Make it current

    End Sub

    Public Sub DisableOpenGL()

        Wgl.wglMakeCurrent(IntPtr.Zero, IntPtr.Zero)            'Release the rendering context
        Wgl.wglDeleteContext(hRC)                               'Delete it

    End Sub

End Module
