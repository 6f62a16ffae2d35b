''' <summary>
''' Holds a three-dimensional point as three private Double fields filled by the constructor.
''' </summary>
Public Structure Coordinate

    Dim x, y, z As Double

    Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        Me.x = x
        Me.y = y
        Me.z = z
    End Sub

End Structure
