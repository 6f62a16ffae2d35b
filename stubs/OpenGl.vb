' Stand-in for the Tao.OpenGl assembly of the Tao Framework: only the OpenGL and GLU calls that
' this program makes, passed straight to the machine's libGL.so.1 and libGLU.so.1.
Namespace Tao.OpenGl

    Public Class Gl

        Public Const GL_TRIANGLES As Integer = &H4
        Public Const GL_QUAD_STRIP As Integer = &H8
        Public Const GL_POLYGON As Integer = &H9
        Public Const GL_LESS As Integer = &H201
        Public Const GL_SRC_ALPHA As Integer = &H302
        Public Const GL_ONE_MINUS_SRC_ALPHA As Integer = &H303
        Public Const GL_FRONT_AND_BACK As Integer = &H408
        Public Const GL_LINE_SMOOTH As Integer = &HB20
        Public Const GL_LIGHTING As Integer = &HB50
        Public Const GL_COLOR_MATERIAL As Integer = &HB57
        Public Const GL_DEPTH_TEST As Integer = &HB71
        Public Const GL_TEXTURE_2D As Integer = &HDE1
        Public Const GL_AMBIENT As Integer = &H1200
        Public Const GL_DIFFUSE As Integer = &H1201
        Public Const GL_POSITION As Integer = &H1203
        Public Const GL_MODELVIEW As Integer = &H1700
        Public Const GL_PROJECTION As Integer = &H1701
        Public Const GL_LINE As Integer = &H1B01
        Public Const GL_FILL As Integer = &H1B02
        Public Const GL_SMOOTH As Integer = &H1D01
        Public Const GL_LIGHT1 As Integer = &H4001
        Public Const GL_POLYGON_OFFSET_FILL As Integer = &H8037
        Public Const GL_DEPTH_BUFFER_BIT As Integer = &H100
        Public Const GL_COLOR_BUFFER_BIT As Integer = &H4000

        Public Declare Sub glBegin Lib "libGL.so.1" (ByVal mode As Integer)
        Public Declare Sub glEnd Lib "libGL.so.1" ()
        Public Declare Sub glEnable Lib "libGL.so.1" (ByVal cap As Integer)
        Public Declare Sub glDisable Lib "libGL.so.1" (ByVal cap As Integer)
        Public Declare Sub glBlendFunc Lib "libGL.so.1" (ByVal sfactor As Integer, ByVal dfactor As Integer)
        Public Declare Sub glMatrixMode Lib "libGL.so.1" (ByVal mode As Integer)
        Public Declare Sub glLoadIdentity Lib "libGL.so.1" ()
        Public Declare Sub glClear Lib "libGL.so.1" (ByVal mask As Integer)
        Public Declare Sub glClearColor Lib "libGL.so.1" (ByVal red As Single, ByVal green As Single, ByVal blue As Single, ByVal alpha As Single)
        Public Declare Sub glClearDepth Lib "libGL.so.1" (ByVal depth As Double)
        Public Declare Sub glDepthFunc Lib "libGL.so.1" (ByVal func As Integer)
        Public Declare Sub glShadeModel Lib "libGL.so.1" (ByVal mode As Integer)
        Public Declare Sub glViewport Lib "libGL.so.1" (ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
        Public Declare Sub glTranslatef Lib "libGL.so.1" (ByVal x As Single, ByVal y As Single, ByVal z As Single)
        Public Declare Sub glPolygonOffset Lib "libGL.so.1" (ByVal factor As Single, ByVal units As Single)
        Public Declare Sub glPolygonMode Lib "libGL.so.1" (ByVal face As Integer, ByVal mode As Integer)
        Public Declare Sub glColor3f Lib "libGL.so.1" (ByVal red As Single, ByVal green As Single, ByVal blue As Single)
        Public Declare Sub glNormal3f Lib "libGL.so.1" (ByVal nx As Single, ByVal ny As Single, ByVal nz As Single)
        Public Declare Sub glVertex3f Lib "libGL.so.1" (ByVal x As Single, ByVal y As Single, ByVal z As Single)
        Public Declare Sub glLightfv Lib "libGL.so.1" (ByVal light As Integer, ByVal pname As Integer, ByVal params() As Single)

    End Class

    Public Class Glu

        Public Declare Sub gluPerspective Lib "libGLU.so.1" (ByVal fovy As Double, ByVal aspect As Double, ByVal zNear As Double, ByVal zFar As Double)

    End Class

End Namespace
