Module Array_Functions
    ''' <summary>
    ''' Rescales in place so the smallest value becomes 0 and the largest 1. For example, {2, 4, 6}
    ''' becomes {0, 0.5, 1}. An empty array fails on the first read.
    ''' </summary>
    Public Sub Normalize(ByRef arrArray() As Single)
        Dim i As Integer
        Dim intMin, intMax, intChange As Single

        intMax = arrArray(0)
        intMin = arrArray(0)

        For i = 1 To UBound(arrArray)
            If arrArray(i) > intMax Then
                intMax = arrArray(i)
            End If

            If arrArray(i) < intMin Then
                intMin = arrArray(i)
            End If
        Next

        intChange = intMax - intMin
        If intChange = 0 Then intChange = 1 'Deals with cases where all array values are equal to each other (Like the base value), this avoids dividing by zero

        For i = 0 To UBound(arrArray)
            arrArray(i) = (arrArray(i) - intMin) / intChange
        Next
    End Sub

    ''' <summary>
    ''' Returns a new array and leaves the input unchanged. MaxMin must hold the maximum at index 0
    ''' and the minimum at index 1, as FindMaxMin returns them. Values outside that range are
    ''' clamped: with max 10 and min 0, 15 gives 1 and -3 gives 0.
    ''' </summary>
    Public Function Normalize(ByRef arrArray() As Single, ByVal MaxMin() As Single) As Single()
        Dim i As Integer
        Dim arrOutput(UBound(arrArray)) As Single
        Dim intRange As Single

        intRange = MaxMin(0) - MaxMin(1)
        If intRange = 0 Then intRange = 1

        For i = 0 To UBound(arrOutput)
            arrOutput(i) = (arrArray(i) - MaxMin(1)) / intRange
            If arrOutput(i) > 1 Then
                arrOutput(i) = 1
            ElseIf arrOutput(i) < 0 Then
                arrOutput(i) = 0
            End If
        Next

        Return arrOutput
    End Function

    ''' <summary>
    ''' Example: points (3, 4, 0) and (1, 0, 0) give a diameter of 10.
    ''' </summary>
    Public Function BoundingSphere(ByRef arrPoints(,) As Single) As Single
        'Function finds the diameter of the smallest sphere centred on the origin that contains all points in 3D space
        Dim dblRadius, dblDistance As Single
        Dim intX As Integer

        dblRadius = (arrPoints(0, 0) ^ 2 + arrPoints(0, 1) ^ 2 + arrPoints(0, 2) ^ 2) ^ 0.5

        For intX = 1 To UBound(arrPoints)
            dblDistance = (arrPoints(intX, 0) ^ 2 + arrPoints(intX, 1) ^ 2 + arrPoints(intX, 2) ^ 2) ^ 0.5
            If dblDistance > dblRadius Then dblRadius = dblDistance
        Next

        Return 2 * dblRadius
    End Function

    Public Sub CalNormals(ByRef arrPoints(,) As Single, ByRef arrCells()() As Double, ByRef arrNormals(,) As Single, ByVal worker As System.ComponentModel.BackgroundWorker, ByVal ProgressPercentage As Integer)
        Dim Normals(UBound(arrCells), 2) As Single 'Variables to avoid a lot of throw away array definitions and to make variables locale
        Dim Normal(2) As Single
        Dim Node3(2), Node4(2), Node5(2) As Single
        Dim intX, intY As Integer
        Dim dividend As Single

        ' Gives roughly 50 progress reports per pass. With 1000 cells, 999 / 50 rounds to 20, so
        ' every 20th cell reports.
        dividend = Math.Round(UBound(arrCells) / 50) 'Used to calculate report progress for background worker

        intX = 0
        Do While intX <= UBound(arrCells)
            Node3(0) = arrPoints(arrCells(intX)(0), 0) 'Point in the "face"
            Node3(1) = arrPoints(arrCells(intX)(0), 1)
            Node3(2) = arrPoints(arrCells(intX)(0), 2)

            ' Cells with six or more nodes take nodes 0, 2 and 4 for the face plane instead of 0,
            ' 1 and 2.
            If UBound(arrCells(intX)) < 5 Then 'Point on a plane formed by the other two points of the face.
                Node4(0) = arrPoints(arrCells(intX)(1), 0)
                Node4(1) = arrPoints(arrCells(intX)(1), 1)
                Node4(2) = arrPoints(arrCells(intX)(1), 2)

                Node5(0) = arrPoints(arrCells(intX)(2), 0)
                Node5(1) = arrPoints(arrCells(intX)(2), 1)
                Node5(2) = arrPoints(arrCells(intX)(2), 2)
            Else
                Node4(0) = arrPoints(arrCells(intX)(2), 0)
                Node4(1) = arrPoints(arrCells(intX)(2), 1)
                Node4(2) = arrPoints(arrCells(intX)(2), 2)

                Node5(0) = arrPoints(arrCells(intX)(4), 0)
                Node5(1) = arrPoints(arrCells(intX)(4), 1)
                Node5(2) = arrPoints(arrCells(intX)(4), 2)
            End If

            Node4 = Vector_Subtract(Node4, Node3)
            Node5 = Vector_Subtract(Node5, Node3) 'Node5 and Node4 form two vectors on the face

            ' The argument order fixes which side the normal points to, so swapping them reverses
            ' every normal.
            Normal = Cross_Product(Node5, Node4) 'Forms the normal to the current face

            If Vector_Length(Normal) > 0 Then 'Checks that the normal length is not zero if it is this code will remove it from further consideration
                Normals(intX, 0) = Normal(0)
                Normals(intX, 1) = Normal(1)
                Normals(intX, 2) = Normal(2)
                intX = intX + 1
            Else
                ' The last cell overwrites the degenerate one and the list shrinks, so intX is not
                ' advanced and the moved cell is tested next. The caller's arrCells ends up
                ' shorter and reordered, and the Normals rows stay aligned with it.
                arrCells(intX) = arrCells(UBound(arrCells))
                ReDim Preserve arrCells(UBound(arrCells) - 1)
            End If

            If intX Mod dividend = 0 Then
                worker.ReportProgress(ProgressPercentage)
            End If
        Loop

        ReDim arrNormals(UBound(arrPoints), 2)

        For intX = 0 To UBound(arrPoints)
            arrNormals(intX, 0) = 0
            arrNormals(intX, 1) = 0
            arrNormals(intX, 2) = 0
        Next

        'For every face in the cell, the respective normal vector is added to
        'The current point on the face, when all normals are added it returns the average
        For intX = 0 To UBound(arrCells)
            ' Face normals are added without being made unit length, so each face contributes in
            ' proportion to its cross-product length and larger faces pull the vertex normal
            ' further.
            Node4(0) = Normals(intX, 0)
            Node4(1) = Normals(intX, 1)
            Node4(2) = Normals(intX, 2)

            For intY = 0 To UBound(arrCells(intX))
                Node3(0) = arrNormals(arrCells(intX)(intY), 0)
                Node3(1) = arrNormals(arrCells(intX)(intY), 1)
                Node3(2) = arrNormals(arrCells(intX)(intY), 2)

                Node5 = Vector_Add(Node3, Node4)

                arrNormals(arrCells(intX)(intY), 0) = Node5(0)
                arrNormals(arrCells(intX)(intY), 1) = Node5(1)
                arrNormals(arrCells(intX)(intY), 2) = Node5(2)
            Next

            If intX Mod dividend = 0 Then
                worker.ReportProgress(ProgressPercentage)
            End If
        Next

        For intX = 0 To UBound(arrNormals)
            'Converts normals into unit vectors for speed in drawing
            'This removes the magnitude from the scalar product between Light direction and surface normal
            'This allows us to omit the division by the product of vector lengths when calculating Theta and hence cos(Theta)
            Node3(0) = arrNormals(intX, 0) 'Passing array elements to byref single arrays with array return does not work properly
            Node3(1) = arrNormals(intX, 1)
            Node3(2) = arrNormals(intX, 2)

            ' A point in no face, or whose face normals cancel out, keeps a zero vector.
            If Vector_Length(Node3) > 0 Then
                Node3 = Vector_Unit(Node3)
                arrNormals(intX, 0) = Node3(0)
                arrNormals(intX, 1) = Node3(1)
                arrNormals(intX, 2) = Node3(2)
            End If
        Next
    End Sub

    Public Function FindMaxMin(ByRef Array() As Single) As Single()
        'This Function returns the Max and Min array values in one array
        'The Maximum value is first and is stored in index 0
        Dim i As Integer
        Dim arrOutput(1) As Single

        ' Both start at the first element, so a one-element array returns it as both max and min.
        ' An empty array fails here.
        arrOutput(0) = Array(0)
        arrOutput(1) = Array(0)


        For i = 1 To UBound(Array)
            If Array(i) < arrOutput(1) Then
                arrOutput(1) = Array(i)
            ElseIf Array(i) > arrOutput(0) Then
                arrOutput(0) = Array(i)
            End If
        Next

        Return arrOutput
    End Function

    ''' <summary>
    ''' Ties keep the earliest index because the comparison is strict.
    ''' </summary>
    Public Function FindMinIndex(ByRef Array() As Single) As Single
        Dim i As Integer
        Dim Index As Single

        Index = 0
        For i = 1 To UBound(Array)
            If Array(i) < Array(Index) Then
                Index = i
            End If
        Next
        Return Index
    End Function

    ''' <summary>
    ''' ValidIndices holds subscripts into Array. The result is one of those subscripts, not a
    ''' position in ValidIndices, and earlier entries win ties.
    ''' </summary>
    Public Function FindMinIndex(ByRef Array() As Single, ByRef ValidIndices() As Single) As Single
        'This returns the index of the minimum value within an array
        Dim intX As Integer
        Dim Index As Single

        Index = ValidIndices(0)

        For intX = 1 To UBound(ValidIndices)
            If Array(ValidIndices(intX)) < Array(Index) Then
                Index = ValidIndices(intX)
            End If
        Next

        Return Index

    End Function

    ''' <summary>
    ''' Sorts rows in ascending order of the given column. Arrays are reference types, so the
    ''' caller's array is sorted in place as well as returned.
    ''' </summary>
    Public Function BubbleSort(ByVal array As Single(,), ByVal index As Integer) As Single(,)
        Dim x, y As Single
        Dim temp() As Single
        For x = LBound(array, 1) To UBound(array, 1) - 1
            If array(x, index) > array(x + 1, index) Then

                ReDim temp(UBound(array, 2))

                For y = LBound(array, 2) To UBound(array, 2)
                    temp(y) = array(x, y)
                Next

                For y = LBound(array, 2) To UBound(array, 2)
                    array(x, y) = array(x + 1, y)
                Next

                For y = LBound(array, 2) To UBound(array, 2)
                    array(x + 1, y) = temp(y)
                Next

                ' After each swap the scan restarts at the first row, because Next adds 1 to
                ' LBound - 1. It finishes only after a full pass with no swaps. Equal keys never
                ' swap, so rows with equal keys keep their order.
                x = LBound(array, 1) - 1
            End If
        Next
        Return array
    End Function

End Module
