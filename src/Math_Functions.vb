Module Math_Functions

    Public Function Vector_Add(ByVal a() As Single, ByVal b() As Single) As Single()
        Return New Single() {a(0) + b(0), a(1) + b(1), a(2) + b(2)}
    End Function

    Public Function Vector_Subtract(ByVal a() As Single, ByVal b() As Single) As Single()
        Return New Single() {a(0) - b(0), a(1) - b(1), a(2) - b(2)}
    End Function

    ''' <summary>
    ''' The right-handed product a × b.
    ''' </summary>
    Public Function Cross_Product(ByVal a() As Single, ByVal b() As Single) As Single()
        Return New Single() {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    Public Function Vector_Length(ByVal v() As Single) As Single
        Return Math.Sqrt(v(0) ^ 2 + v(1) ^ 2 + v(2) ^ 2)
    End Function

    Public Function Vector_Unit(ByVal v() As Single) As Single()
        Dim Length As Single = Vector_Length(v)
        Return New Single() {v(0) / Length, v(1) / Length, v(2) / Length}
    End Function

    ''' <summary>
    ''' Rotates every row (x, y, z) about the X axis, counter-clockwise seen from +X, into a new
    ''' array; the argument is left untouched.
    ''' </summary>
    Public Function ManualRotateX(ByVal angle As Double, ByVal arrPoints(,) As Single) As Single(,)
        Dim i As Integer
        Dim Cosine As Single = Math.Cos(angle)
        Dim Sine As Single = Math.Sin(angle)
        Dim arrOutput(UBound(arrPoints), 2) As Single

        For i = 0 To UBound(arrPoints)
            arrOutput(i, 0) = arrPoints(i, 0)
            arrOutput(i, 1) = arrPoints(i, 1) * Cosine - arrPoints(i, 2) * Sine
            arrOutput(i, 2) = arrPoints(i, 1) * Sine + arrPoints(i, 2) * Cosine
        Next

        Return arrOutput
    End Function

    ''' <summary>
    ''' Rotates every row (x, y, z) about the Y axis, counter-clockwise seen from +Y, into a new
    ''' array; the argument is left untouched.
    ''' </summary>
    Public Function ManualRotateY(ByVal angle As Double, ByVal arrPoints(,) As Single) As Single(,)
        Dim i As Integer
        Dim Cosine As Single = Math.Cos(angle)
        Dim Sine As Single = Math.Sin(angle)
        Dim arrOutput(UBound(arrPoints), 2) As Single

        For i = 0 To UBound(arrPoints)
            arrOutput(i, 0) = arrPoints(i, 0) * Cosine + arrPoints(i, 2) * Sine
            arrOutput(i, 1) = arrPoints(i, 1)
            arrOutput(i, 2) = arrPoints(i, 2) * Cosine - arrPoints(i, 0) * Sine
        Next

        Return arrOutput
    End Function

    ''' <summary>
    ''' Returns {angle about X, angle about Y, 0}: ManualRotateY by the second, then ManualRotateX
    ''' by the first, turn v onto the negative z axis, which faces the viewer.
    ''' </summary>
    Public Function ManualRotateToVector(ByVal v() As Single) As Single()
        'The Y rotation brings v into the y-z plane with z <= 0, the X rotation then onto -z
        Dim Projection As Single = Math.Sqrt(v(0) ^ 2 + v(2) ^ 2)
        Return New Single() {Math.Atan2(-v(1), Projection), Math.Atan2(v(0), -v(2)), 0}
    End Function

End Module
