Imports System.ComponentModel

Public Class MathTests

    Private Const Tolerance As Integer = 4

    Private Shared Sub AssertPoint(ByVal expected() As Single, ByVal actual(,) As Single, ByVal row As Integer)
        For i As Integer = 0 To 2
            Assert.Equal(expected(i), actual(row, i), Tolerance)
        Next
    End Sub

    <Fact>
    Public Sub RotationsTurnPointsCounterClockwiseIntoNewArrays()
        Dim arrPoints(,) As Single = {{0, 1, 0}, {0, 0, 1}}

        Dim arrX(,) As Single = Math_Functions.ManualRotateX(Math.PI / 2, arrPoints)
        Dim arrY(,) As Single = Math_Functions.ManualRotateY(Math.PI / 2, arrPoints)

        AssertPoint(New Single() {0, 0, 1}, arrX, 0)
        AssertPoint(New Single() {0, -1, 0}, arrX, 1)
        AssertPoint(New Single() {0, 1, 0}, arrY, 0)
        AssertPoint(New Single() {1, 0, 0}, arrY, 1)
        Assert.Equal(New Single(,) {{0, 1, 0}, {0, 0, 1}}, arrPoints)
    End Sub

    <Theory>
    <InlineData(1.0!, 2.0!, 3.0!)>
    <InlineData(-2.0!, -1.0!, -0.5!)>
    <InlineData(0.0!, 0.0!, 4.0!)>
    Public Sub RotateToVectorTurnsTheVectorTowardTheViewer(ByVal x As Single, ByVal y As Single, ByVal z As Single)
        Dim angles() As Single = Math_Functions.ManualRotateToVector(New Single() {x, y, z})

        ' Applied as cmdViewChange_Click applies them: Y first, then X.
        Dim arrPoint(,) As Single = Math_Functions.ManualRotateY(angles(1), New Single(,) {{x, y, z}})
        arrPoint = Math_Functions.ManualRotateX(angles(0), arrPoint)

        AssertPoint(New Single() {0, 0, -Math.Sqrt(x * x + y * y + z * z)}, arrPoint, 0)
    End Sub

    <Fact>
    Public Sub NormalsOfABoxAreUnitAndPointInwardAndDegenerateCellsAreDropped()
        Dim arrPoints(,) As Single = {{-1, -1, -1}, {1, -1, -1}, {1, 1, -1}, {-1, 1, -1},
                                      {-1, -1, 1}, {1, -1, 1}, {1, 1, 1}, {-1, 1, 1}}
        ' Faces listed counter-clockwise seen from outside, and one cell of three equal nodes.
        Dim arrCells()() As Double = {New Double() {0, 3, 2, 1}, New Double() {4, 5, 6, 7}, New Double() {0, 1, 5, 4},
                                      New Double() {2, 2, 2, 6}, New Double() {2, 3, 7, 6}, New Double() {0, 4, 7, 3},
                                      New Double() {1, 2, 6, 5}}
        Dim arrNormals(0, 2) As Single
        Dim Worker As New BackgroundWorker With {.WorkerReportsProgress = True}

        Array_Functions.CalNormals(arrPoints, arrCells, arrNormals, Worker, 5)

        Assert.Equal(6, arrCells.Length)
        Assert.DoesNotContain(arrCells, Function(cell) cell(0) = cell(1) And cell(1) = cell(2))
        For i As Integer = 0 To 7
            ' At a corner of the box the inward unit normal is minus the corner over sqrt(3).
            Dim corner() As Single = {arrPoints(i, 0), arrPoints(i, 1), arrPoints(i, 2)}
            AssertPoint(New Single() {-corner(0) / Math.Sqrt(3), -corner(1) / Math.Sqrt(3), -corner(2) / Math.Sqrt(3)}, arrNormals, i)
        Next
    End Sub

End Class
