Imports System.IO

Module FEA_FileIO

    ''' <summary>
    ''' Returns 1 on success, 1020 without a POINTS line, 1021 without a POLYGONS line, and 1023 for
    ''' a wrong header or any exception. It fills frmMain.arrPoints and frmMain.arrCells.
    ''' </summary>
    Public Function ReadFile(ByVal strFilename As String, ByVal worker As System.ComponentModel.BackgroundWorker, ByVal ProgressPercentage As Integer) As Short

        Dim lenProgress As Single
        Dim isFound As Boolean, i As Integer, j As Integer, intNumPoints As Integer
        Dim dblNumShells As Double, strLine As String, strArr() As String

        ReadFile = 1

        Try
            Using objReader As New IO.StreamReader(strFilename)

                'Parse Points
                'First line should be "# vtk DataFile Version 2.0"
                strLine = objReader.ReadLine
                ' The header must match this exact text, case included. Otherwise no parsing is
                ' done.
                If strLine = "# vtk DataFile Version 2.0" Then
                    'loop through lines until Line contains "Points"
                    isFound = False
                    Do : strLine = objReader.ReadLine
                        ' The Text compare makes this case-insensitive and matches anywhere in the
                        ' line. At end of file ReadLine gives Nothing, InStr gives 0, and the loop
                        ' stops.
                        If InStr(strLine, "POINTS", CompareMethod.Text) Then isFound = True
                    Loop Until strLine Is Nothing Or isFound
                    If Not isFound Then ReadFile = 1020 : Exit Function

                    'Read array values
                    '   Read from Next line to length specified in "Points #" tag
                    strArr = Split(strLine)
                    ' The count is turned into an upper bound. "POINTS 100 float" gives 99, so
                    ' rows 0..99 hold 100 points.
                    intNumPoints = strArr(1) - 1
                    ReDim frmMain.arrPoints(intNumPoints, 2)

                    ' This reports about 50 times per section. With 99 as the bound, Ceiling(1.98)
                    ' = 2, so every second row reports.
                    lenProgress = Math.Ceiling(intNumPoints / 50)
                    For j = 0 To intNumPoints
                        strLine = objReader.ReadLine
                        strArr = Split(strLine)
                        For i = 0 To 2
                            ' Every point line needs at least three space-separated values. Extra
                            ' values are ignored.
                            frmMain.arrPoints(j, i) = CSng(strArr(i))
                        Next i
                        If j Mod lenProgress = 0 Then worker.ReportProgress(ProgressPercentage)
                    Next j

                    'Parse Elements
                    'loop through lines until Line contains "Polygons"
                    isFound = False
                    Do : strLine = objReader.ReadLine
                        If InStr(strLine, "POLYGONS", CompareMethod.Text) Then isFound = True
                    Loop Until strLine Is Nothing Or isFound
                    If Not isFound Then ReadFile = 1021 : Exit Function

                    'Read array values
                    '   Read from Next line to length specified in "Polygons #" tag
                    strArr = Split(strLine)
                    ' The count becomes an upper bound here as well. It is held as a Double and
                    ' used directly as the loop limit.
                    dblNumShells = CDbl(strArr(1)) - 1
                    'Assume we are dealing with all quadrilaterals.  So on the same line as the 'Polygons' tag
                    'we would see '4893 4 3 2 1'. 4893 being the num shells and 4 define it as a quadriateral
                    ReDim frmMain.arrCells(dblNumShells)
                    lenProgress = Math.Ceiling(dblNumShells / 50)
                    For j = 0 To dblNumShells
                        strLine = objReader.ReadLine
                        strArr = Split(strLine)

                        ' The first number on each polygon line is its vertex count. "4 3 2 1 0"
                        ' sizes the cell to indices 0..3, holding 3, 2, 1, 0.
                        ReDim frmMain.arrCells(j)(CDbl(strArr(0) - 1))

                        For i = 0 To UBound(frmMain.arrCells(j))
                            frmMain.arrCells(j)(i) = CDbl(strArr(i + 1))
                        Next i

                        'Update progress
                        If j Mod lenProgress = 0 Then worker.ReportProgress(ProgressPercentage)
                    Next j

                Else
                    MsgBox("Invalid file.  Select a valid modelhub.example model file.", MsgBoxStyle.Critical, "Invalid File")
                    ReadFile = 1023
                End If

            End Using
        Catch objException As Exception
            ReadFile = 1023
            MsgBox(objException.Message)
        End Try

    End Function

    ''' <summary>
    ''' This fills frmMain.arrIntensity with ArrSize + 1 values. It returns 1, 1022 if the plot type
    ''' is not found, or 1023 on an exception.
    ''' </summary>
    Public Function ReadIntensity(ByVal strFilename As String, ByVal strPlotType As String, ByVal ArrSize As Integer) As Short

        Dim i As Integer, isFound As Boolean, strLine As String

        ReadIntensity = 1

        ' For "None", the file is never opened and every entry is -1.
        If strPlotType = "None" Then
            'Create a blank intensity array for colors for FEA models.  Otherwise the colors are undefined.
            ReDim frmMain.arrIntensity(ArrSize)
            For i = 0 To ArrSize
                frmMain.arrIntensity(i) = -1
            Next i
            Exit Function
        End If

        Try
            Using objReader As New IO.StreamReader(strFilename)
                'only support for lookup_table default format for now
                'find lookup table of interest
                isFound = False
                Do : strLine = objReader.ReadLine
                    If InStr(strLine, strPlotType, CompareMethod.Text) Then isFound = True
                Loop Until strLine Is Nothing Or isFound
                If Not isFound Then ReadIntensity = 1022 : Exit Function

                'Begin reading data. Skip line "lookup_table default"
                ReDim frmMain.arrIntensity(ArrSize)
                ' This skips the line that follows the matched name.
                strLine = objReader.ReadLine
                For i = 0 To ArrSize
                    strLine = objReader.ReadLine
                    ' Values are read one per line. A blank or non-numeric line makes CSng throw,
                    ' which returns 1023.
                    frmMain.arrIntensity(i) = CSng(strLine)
                Next i
            End Using
        Catch objException As Exception
            ReadIntensity = 1023
            MsgBox(objException.Message)
        End Try

    End Function

    ''' <summary>
    ''' Index 0 is always "None", followed by the second word of each SCALARS line in file order.
    ''' After an error, the names collected so far are still returned.
    ''' </summary>
    Public Function ReadModes(ByVal strFilename As String) As String()

        Dim arrSplit As Object, arrModes() As String, strLine As String
        ReDim arrModes(0) : arrModes(0) = "None"

        Try
            Using objReader As New IO.StreamReader(strFilename)
                Do
                    strLine = objReader.ReadLine
                    If InStr(strLine, "SCALARS", CompareMethod.Text) Then
                        arrSplit = Split(strLine)
                        ReDim Preserve arrModes(UBound(arrModes) + 1)
                        arrModes(UBound(arrModes)) = arrSplit(1)
                    End If
                Loop Until strLine Is Nothing
            End Using
        Catch objException As Exception
            MsgBox(objException.Message)
        End Try

        ReadModes = arrModes

    End Function

    ''' <summary>
    ''' This moves the bounding-box midpoint to the origin, in place. X from 2 to 10 has centre 6
    ''' and becomes -4 to 4. At least one row is required.
    ''' </summary>
    Public Sub CenterModel(ByRef arrPoints(,) As Single)

        Dim i As Integer, minXYZ() As Single, maxXYZ() As Single, CenterCoordinate() As Single

        ReDim minXYZ(2), maxXYZ(2)

        'Initialize boundaries
        minXYZ(0) = arrPoints(0, 0) : minXYZ(1) = arrPoints(0, 1) : minXYZ(2) = arrPoints(0, 2)
        maxXYZ(0) = arrPoints(0, 0) : maxXYZ(1) = arrPoints(0, 1) : maxXYZ(2) = arrPoints(0, 2)
        'Find extents of 3D model
        For i = 1 To UBound(arrPoints)
            If arrPoints(i, 0) > maxXYZ(0) Then maxXYZ(0) = arrPoints(i, 0)
            If arrPoints(i, 0) < minXYZ(0) Then minXYZ(0) = arrPoints(i, 0)
            If arrPoints(i, 1) > maxXYZ(1) Then maxXYZ(1) = arrPoints(i, 1)
            If arrPoints(i, 1) < minXYZ(1) Then minXYZ(1) = arrPoints(i, 1)
            If arrPoints(i, 2) > maxXYZ(2) Then maxXYZ(2) = arrPoints(i, 2)
            If arrPoints(i, 2) < minXYZ(2) Then minXYZ(2) = arrPoints(i, 2)
        Next i

        ReDim CenterCoordinate(2)
        CenterCoordinate(0) = (minXYZ(0) + maxXYZ(0)) / 2
        CenterCoordinate(1) = (minXYZ(1) + maxXYZ(1)) / 2
        CenterCoordinate(2) = (minXYZ(2) + maxXYZ(2)) / 2

        'Translate 3D model to origin for proper rotation
        For i = 0 To UBound(arrPoints)
            arrPoints(i, 0) = arrPoints(i, 0) - CenterCoordinate(0)
            arrPoints(i, 1) = arrPoints(i, 1) - CenterCoordinate(1)
            arrPoints(i, 2) = arrPoints(i, 2) - CenterCoordinate(2)
        Next i

    End Sub

    Public Function SetZoom(ByRef arrpoints(,) As Single) As Single

        Dim sngBound As Single

        sngBound = Array_Functions.BoundingSphere(arrpoints)

        ' A sphere value of 3.3 gives 4.95.
        SetZoom = Math.Round(1.5 * sngBound, 2)

    End Function

    ''' <summary>
    ''' Returns 1 if IsNumeric accepts the text, otherwise 0.
    ''' </summary>
    Public Function ValidateData(ByVal data As String) As Short

        ValidateData = 0
        If IsNumeric(data) Then ValidateData = 1

    End Function

    ''' <summary>
    ''' The file is read once, from start to end, for all modes. The modes must therefore appear in
    ''' the file in PlotModes order from index 1 on. If one mode is missing, the reader sits at end
    ''' of file, and every later mode also fails with 1022. Exceptions are not caught here.
    ''' </summary>
    Public Function SeekNodeValues(ByVal strFilename As String, ByRef PlotModes() As String, ByRef result(,) As Single) As Short

        Dim isFound As Boolean, i As Single, n As Integer, j As Integer, strLine As String

        SeekNodeValues = 1

        Using objReader As New IO.StreamReader(strFilename)

            'cycle thru modes, read the node values for each mode
            For j = 1 To UBound(PlotModes)
                'find lookup table of interest
                isFound = False
                Do : strLine = objReader.ReadLine
                    If InStr(strLine, PlotModes(j), CompareMethod.Text) Then isFound = True
                Loop Until strLine Is Nothing Or isFound
                If Not isFound Then
                    SeekNodeValues = 1022
                Else
                    'first line of values is the mode name (horizontal or pitch...) ignore it
                    n = 0
                    strLine = objReader.ReadLine()

                    'add value to results array, make sure the node id read matches the node id in result array
                    For i = 0 To result(UBound(result), 0)
                        'read the id from the file
                        strLine = objReader.ReadLine()

                        'write the value in file to the result array if node ids match
                        'both the nodes and plotmodes arrays are in the same order as the file so we only want to increment if the node ids match
                        If i = result(n, 0) Then
                            result(n, j) = CSng(strLine)
                            n = n + 1
                        End If
                    Next i
                End If

            Next j

        End Using

    End Function

End Module
