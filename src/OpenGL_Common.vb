' Draws a polygon mesh with OpenGL through the Tao bindings and then shows the frame on a Windows
' device context. InitializeOpenGL must run first: it sets the clear colour, depth test, smooth
' shading, projection and one light. DrawScene then runs once per frame. It clears the buffers,
' places the view, draws the filled cells, can outline them, can mark one point with a wireframe
' sphere, and swaps buffers. All mesh arrays share one point index: arrPoints and arrNormals hold
' x, y, z per row, arrIntensity holds one value per point, and each arrCells entry lists the point
' indices of one polygon. ResizeScene resets the projection whenever the window size changes.
Imports Tao.OpenGl
Imports Tao.Platform
Imports System.Math

Module OpenGL_Common

#Region "Control"

    Public Sub DrawScene(ByVal hDC As IntPtr, _
    ByRef arrPoints(,) As Single, _
    ByVal arrCells()() As Double, _
    ByRef arrIntensity() As Single, _
    ByRef arrNormals(,) As Single, _
    ByVal Zoom As Single, _
    ByVal Xshift As Single, _
    ByVal Yshift As Single, _
    ByVal Plot_Grid As Boolean, _
    ByVal Plot_model As Boolean, _
    ByVal HotSpot As Single, _
    ByVal HotSpotRadius As Single, _
    Optional ByVal ColorMode As Integer = 1)

        ' Lighting is switched on again every frame because Grid turns it off.
        Gl.glDisable(Gl.GL_TEXTURE_2D)
        Gl.glEnable(Gl.GL_LIGHTING)
        Gl.glBlendFunc(Gl.GL_SRC_ALPHA, Gl.GL_ONE_MINUS_SRC_ALPHA)
        Gl.glEnable(Gl.GL_DEPTH_TEST)

        ' Resetting the modelview matrix first stops the translation below from adding up across
        ' frames.
        Gl.glMatrixMode(Gl.GL_MODELVIEW)
        Gl.glLoadIdentity()
        Gl.glClear(Gl.GL_COLOR_BUFFER_BIT)
        Gl.glClear(Gl.GL_DEPTH_BUFFER_BIT)

        ' Moves the scene Zoom units away from the viewer and shifts it sideways and vertically by
        ' the pan values.
        Gl.glTranslatef(Xshift, Yshift, -Zoom)


        ' The offset applies only to filled polygons, so the model's faces sit slightly deeper
        ' than the grid lines drawn through the same vertices, and the lines win the depth test.
        Gl.glEnable(Gl.GL_POLYGON_OFFSET_FILL) 'to avoid z-buffer fighting while plotting grid on the model
        Gl.glPolygonOffset(1, 1) 'to avoid z-buffer fighting while plotting grid on the model


        ' The model is drawn before the grid so the outlines land on faces already in the depth
        ' buffer.
        If Plot_model = True Then
            Model(arrPoints, arrCells, arrIntensity, arrNormals, ColorMode)
        End If

        If Plot_Grid = True Then
            Grid(arrPoints, arrCells, arrIntensity, arrNormals, ColorMode)
        End If

        ' HotSpot serves as a row index into arrPoints, and zero means no marker, so point 0 can
        ' never be marked.
        If HotSpot <> 0 Then
            Dim Center As Coordinate
            Center = New Coordinate(arrPoints(HotSpot, 0), arrPoints(HotSpot, 1), arrPoints(HotSpot, 2))
            Gl.glColor3f(0.0!, 0.0!, 0.0!)
            Sphere(Center, HotSpotRadius)
        End If



        ' Grid and Sphere leave polygon mode set to lines, so fill mode is restored here for the
        ' next frame's Model pass.
        Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_FILL)

        Gl.glDisable(Gl.GL_POLYGON_OFFSET_FILL)
        ' The frame was drawn into the back buffer and becomes visible only at this swap.
        Tao.Platform.Windows.Gdi.SwapBuffers(hDC)

    End Sub

    ''' <summary>
    ''' Each cell becomes one polygon. Its vertices are looked up through the Double indices stored
    ''' in arrCells. An empty arrCells has UBound -1, so nothing is drawn.
    ''' </summary>
    Private Sub Model(ByRef arrPoints(,) As Single, ByRef arrCells()() As Double, ByRef arrIntensity() As Single, ByRef arrNormals(,) As Single, Optional ByVal ColorMode As Integer = 1)

        Dim ColorVector(2) As Single

        For I = 0 To UBound(arrCells)
            Gl.glBegin(Gl.GL_POLYGON)
            For J = 0 To UBound(arrCells(I))
                ' The normal and colour must be set before glVertex3f, which picks up the current
                ' values. Because GL_COLOR_MATERIAL is enabled at initialisation, the intensity
                ' colour becomes the lit material colour.
                Gl.glNormal3f(arrNormals(arrCells(I)(J), 0), arrNormals(arrCells(I)(J), 1), arrNormals(arrCells(I)(J), 2))
                ColorVector = ColorCode(arrIntensity(arrCells(I)(J)), ColorMode)
                Gl.glColor3f(ColorVector(0), ColorVector(1), ColorVector(2))
                Gl.glVertex3f(arrPoints(arrCells(I)(J), 0), arrPoints(arrCells(I)(J), 1), arrPoints(arrCells(I)(J), 2))
            Next
            Gl.glEnd()
        Next

    End Sub

    Private Sub Grid(ByRef arrPoints(,) As Single, ByRef arrCells()() As Double, ByRef arrIntensity() As Single, ByRef arrNormals(,) As Single, Optional ByVal ColorMode As Integer = 1)

        ' Lighting is disabled so every outline comes out flat black, whatever its normal. Line
        ' polygon mode then draws only the edges of the same cell polygons that Model filled.
        Gl.glMatrixMode(Gl.GL_PROJECTION)
        Gl.glDisable(Gl.GL_LINE_SMOOTH)
        Gl.glDisable(Gl.GL_LIGHTING)
        Gl.glColor3f(0.0!, 0.0!, 0.0!)
        Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_LINE)

        For I = 0 To UBound(arrCells)
            Gl.glBegin(Gl.GL_POLYGON)
            For J = 0 To UBound(arrCells(I))
                Gl.glVertex3f(arrPoints(arrCells(I)(J), 0), arrPoints(arrCells(I)(J), 1), arrPoints(arrCells(I)(J), 2))
            Next
            Gl.glEnd()
        Next

    End Sub

    Private Sub Triangle()

        Gl.glBegin(Gl.GL_TRIANGLES)
        Gl.glColor3f(1.0!, 0.0!, 0.0!)
        Gl.glVertex3f(0.0!, 0.0!, 1.0!)
        Gl.glColor3f(0.0!, 1.0!, 0.0!)
        Gl.glVertex3f(1.0!, 0.0!, 0.0!)
        Gl.glColor3f(0.0!, 0.0!, 1.0!)
        Gl.glVertex3f(0.0!, 1.0!, 0.0!)
        Gl.glEnd()


    End Sub

    ''' <summary>
    ''' Draws a coarse wireframe sphere of radius r around center as quad-strip rings, with dphi
    ''' steps in each direction. The normals are the negated radial direction, so they point toward
    ''' the centre.
    ''' </summary>
    Private Sub Sphere(ByVal center As Coordinate, ByVal r As Single)

        Dim i, j As Integer
        Dim theta As Double
        Dim x, y As Double

        ' Stepsize in phi-direction and sphi = sin theta, cphi = cos theta
        Dim dphi As Integer = 4
        Dim cphi, sphi, sphi1, cphi1 As Double

        For i = 0 To dphi
            'Create ring by looping theta from -Pi/2 to +Pi/2
            sphi1 = System.Math.Sin(PI * (-0.5 + (i - 1) / dphi))
            cphi1 = System.Math.Cos(PI * (-0.5 + (i - 1) / dphi))
            sphi = System.Math.Sin(PI * (-0.5 + i / dphi))
            cphi = System.Math.Cos(PI * (-0.5 + i / dphi))

            Gl.glPolygonMode(Gl.GL_FRONT_AND_BACK, Gl.GL_LINE)

            'Begin to draw the ring
            Gl.glBegin(Gl.GL_QUAD_STRIP)

            For j = 0 To dphi
                ' For j = 0..4, theta runs -PI/2, 0, PI/2, PI, 3PI/2. The first and last columns
                ' share a direction, so the strip closes on itself.
                theta = 2 * PI * (j - 1) / dphi

                x = System.Math.Cos(theta)
                y = System.Math.Sin(theta)

                Gl.glNormal3f(-x * cphi1, -y * cphi1, -sphi1)
                Gl.glVertex3f(r * x * cphi1 + center.x, r * y * cphi1 + center.y, r * sphi1 + center.z)

                Gl.glNormal3f(-x * cphi, -y * cphi, -sphi)
                Gl.glVertex3f(r * x * cphi + center.x, r * y * cphi + center.y, r * sphi + center.z)

            Next
            Gl.glEnd()
        Next


    End Sub

#End Region

#Region "Initialization"

    Sub InitializeOpenGL(ByVal w As Single, ByVal h As Single, ByVal zoom As Single, ByVal Light_Param As Single, ByVal BkgColor As RGB)

        ' This function contains the initialization routines for openGL.

        Gl.glClearColor(BkgColor.R, BkgColor.G, BkgColor.B, 0)    ' Set The Background Color
        Gl.glClearDepth(1.0)                            ' Enables Clearing Of The Depth Buffer
        Gl.glDepthFunc(Gl.GL_LESS)                              ' The Type Of Depth Test To Do
        Gl.glShadeModel(Gl.GL_SMOOTH)                           ' Enables Smooth Color Shading

        ' ResizeScene leaves the modelview matrix current, and the light position below is
        ' specified under that matrix.
        ResizeScene(w, h, zoom)


        Dim LightPosition(4) As Single
        Dim Lights()() As Single
        Lights = LightSettings(Light_Param)


        ' The fourth component is not zero, so OpenGL treats this as a positional light at (0, 0,
        ' -zoom/0.33). For zoom 10 that is about z = -30.3. Only the first four elements of the
        ' array are read.
        LightPosition(0) = 0.0! : LightPosition(1) = 0.0! : LightPosition(2) = -zoom : LightPosition(3) = 0.33
        Gl.glLightfv(Gl.GL_LIGHT1, Gl.GL_POSITION, LightPosition) ' Position One


        Gl.glLightfv(Gl.GL_LIGHT1, Gl.GL_AMBIENT, Lights(0))
        Gl.glLightfv(Gl.GL_LIGHT1, Gl.GL_DIFFUSE, Lights(1))

        Gl.glEnable(Gl.GL_LIGHT1)

        ' Lets the glColor calls in Model drive the material colour, so the intensity colouring
        ' survives lighting.
        Gl.glEnable(Gl.GL_COLOR_MATERIAL)

    End Sub 'InitializeOpenGL()

    Public Sub ResizeScene(ByVal w As Integer, ByVal h As Integer, ByVal zoom As Single)
        If h = 0 Then                      ' Prevent A Divide By Zero By
            h = 1                          ' Making Height Equal One
        End If

        Gl.glViewport(0, 0, w, h)       ' Reset The Current Viewport

        Gl.glMatrixMode(Gl.GL_PROJECTION)  ' Select The Projection Matrix
        Gl.glLoadIdentity()                ' Reset The Projection Matrix

        ' Calculate The Aspect Ratio Of The Window
        Glu.gluPerspective(45.0, w / h, Abs(0.001 * zoom), Abs(5 * zoom))

        Gl.glMatrixMode(Gl.GL_MODELVIEW)   ' Select The Modelview Matrix
    End Sub 'ResizeGLScene


#End Region

#Region "Utilities"

    ''' <summary>
    ''' Maps an intensity to RGB. In mode 1, red = cos(pi*I), green = sin(pi*I) and blue =
    ''' -cos(pi*I), so I=0 gives (1, 0, -1), I=0.5 gives (0, 1, 0) and I=1 gives (-1, 0, 1). In any
    ''' other mode, red = -cos(pi*I) and green = cos(pi*I), overwriting the sine, while blue stays
    ''' 0.
    ''' </summary>
    Private Function ColorCode(ByVal Intensity As Single, Optional ByVal Mode As Integer = 1) As Single()


        Dim ColorVector(2) As Single

        If Intensity >= 0 Then

            ColorVector(0) = 0
            ColorVector(1) = 0
            ColorVector(2) = 0

            ColorVector(1) = Sin(3.14159 * Intensity)

            If Mode = 1 Then
                ColorVector(2) = Cos(3.14159 * (1 + Intensity))
                ColorVector(0) = Cos(3.14159 * Intensity)
            Else
                ColorVector(0) = Cos(3.14159 * (1 + Intensity))
                ColorVector(1) = Cos(3.14159 * Intensity)
            End If

        Else

            ' Any negative intensity is drawn as uniform grey 0.6, whatever the mode.
            ColorVector(0) = 0.6
            ColorVector(1) = 0.6
            ColorVector(2) = 0.6

        End If

        Return ColorVector

    End Function

    ''' <summary>
    ''' Splits one parameter into an ambient and a diffuse grey that sum to 1. For example, 0.3
    ''' gives ambient 0.3 and diffuse 0.7.
    ''' </summary>
    Private Function LightSettings(ByVal Light_Parameter As Single) As Single()()

        Dim Lights(1)() As Single
        Dim AmbientVector(2) As Single
        Dim DiffuseVector(2) As Single

        Lights(0) = AmbientVector
        Lights(1) = DiffuseVector

        Lights(0)(0) = Light_Parameter
        Lights(0)(1) = Light_Parameter
        Lights(0)(2) = Light_Parameter


        Lights(1)(0) = 1 - Light_Parameter
        Lights(1)(1) = 1 - Light_Parameter
        Lights(1)(2) = 1 - Light_Parameter

        Return Lights

    End Function

#End Region

End Module
