''' <summary>
''' Groups mesh nodes into hot spots. Each hot spot is seeded at the lowest-intensity node that is
''' still unassigned and at or below a cutoff. It then grows outward through neighbouring nodes in
''' each cell's node ring. FindHotSpots keeps a shrinking list of unassigned node indices, which
''' ExpandHotSpot, InArray and RemoveFromArray share through ByRef arrays, so any node joins at most
''' one hot spot. ReduceCells runs first to limit the cell search to cells that touch an eligible
''' node.
''' </summary>
Module Critical_Points
    Public Function FindHotSpots(ByVal worker As System.ComponentModel.BackgroundWorker, ByVal HotSpotMin As Single, ByVal HotSpotSensitivity As Single, ByVal ColorMode As Integer) As Single()
        'Hotspots consist of a single node, which is a minima compared to all its neighbors, and all the nodes connected to it
        'who are less than some factor greater selected by the user. They are identified in order of decreasing intensity with
        'any nodes that have already been assigned to a hotspot not being able to be used again.
        Dim UnassignedNodes(UBound(frmMain.arrAdjIntensity)) As Single 'First identifies all the max nodes
        Dim NodeIndex As Single
        Dim HotSpots(), CurHotSpot() As Single
        Dim Intensities(UBound(frmMain.arrAdjIntensity)) As Single 'Creates a local duplicate array to prevent repeated code every time the hot spots are found
        Dim arrValidCells()() As Double
        Dim total As Single

        For NodeIndex = 0 To UBound(Intensities)
            ' When ColorMode is zero the intensities are flipped with 1 - value, so the minimum
            ' search below then picks the brightest original node instead of the darkest.
            If ColorMode Then
                Intensities(NodeIndex) = frmMain.arrAdjIntensity(NodeIndex)
            Else
                Intensities(NodeIndex) = 1 - frmMain.arrAdjIntensity(NodeIndex)
            End If
        Next

        total = 0
        For NodeIndex = 0 To UBound(UnassignedNodes)
            ' Only nodes at or below HotSpotMin can seed or join a hot spot; total ends up as
            ' their count.
            If Intensities(NodeIndex) <= HotSpotMin Then
                UnassignedNodes(total) = NodeIndex
                total = total + 1
            End If
        Next
        ' If no node qualifies, total is 0 and this leaves an empty array, so the loop below never
        ' runs.
        ReDim Preserve UnassignedNodes(total - 1)

        arrValidCells = ReduceCells(Intensities, HotSpotMin)
        ReDim HotSpots(-1)
        ' Runs while any unassigned node remains; each pass creates one hot spot.
        Do Until Not UBound(UnassignedNodes) >= 0
            ReDim Preserve HotSpots(UBound(HotSpots) + 1)
            HotSpots(UBound(HotSpots)) = FindMinIndex(Intensities, UnassignedNodes)
            ReDim CurHotSpot(0)
            CurHotSpot(0) = HotSpots(UBound(HotSpots))
            RemoveFromArray(InArray(HotSpots(UBound(HotSpots)), UnassignedNodes), UnassignedNodes)
            NodeIndex = 0
            ' CurHotSpot grows while it is walked, so nodes added by ExpandHotSpot are expanded in
            ' turn, giving a breadth-first flood fill.
            Do While NodeIndex <= UBound(CurHotSpot)
                ExpandHotSpot(CurHotSpot(NodeIndex), UnassignedNodes, CurHotSpot, arrValidCells, Intensities, HotSpotSensitivity)
                NodeIndex = NodeIndex + 1
                ' The percentage is the share of eligible nodes used up, and the user state is the
                ' index of the newest hot spot. For example, total 100 with UBound 49 (50 left)
                ' reports 51.
                worker.ReportProgress(100 * (1 - UBound(UnassignedNodes) / total), UBound(HotSpots))
                If worker.CancellationPending Then Exit Do
            Loop
            ' Leaves the outer loop early; the seed of the hot spot being grown is already in
            ' HotSpots.
            If worker.CancellationPending Then GoTo Cancelled
        Loop
Cancelled:
        Return HotSpots
    End Function

    Private Sub ExpandHotSpot(ByVal NodeIndex As Single, ByRef arrUnassignedNodes() As Single, ByRef arrNodeList() As Single, ByRef arrCells()() As Double, ByRef arrAdjIntensity() As Single, ByVal HotSpotSensitivity As Single)
        Dim CellIndex, NodePosition, NeighborPosition, NeighborThreshold, UnassignedPosition As Single

        ' A neighbour joins only if its intensity is strictly above this value. For example, a
        ' node at 0.20 with sensitivity 0.05 accepts a neighbour at 0.18 but not one at 0.10.
        NeighborThreshold = arrAdjIntensity(NodeIndex) - HotSpotSensitivity
        For CellIndex = 0 To UBound(arrCells)
            For NodePosition = 0 To UBound(arrCells(CellIndex))
                If arrCells(CellIndex)(NodePosition) = NodeIndex Then
                    ' Cells are treated as closed rings of nodes, so the node before position 0 is
                    ' the last one.
                    If NodePosition = 0 Then
                        NeighborPosition = UBound(arrCells(CellIndex))
                    Else
                        NeighborPosition = NodePosition - 1
                    End If
                    ' A neighbour that passes this test but was already assigned, or was never at
                    ' or below HotSpotMin, is skipped by the InArray check.
                    If NodeCheck(arrAdjIntensity(arrCells(CellIndex)(NeighborPosition)), NeighborThreshold) Then
                        UnassignedPosition = InArray(arrCells(CellIndex)(NeighborPosition), arrUnassignedNodes)
                        If UnassignedPosition >= 0 Then
                            ReDim Preserve arrNodeList(UBound(arrNodeList) + 1)
                            arrNodeList(UBound(arrNodeList)) = arrCells(CellIndex)(NeighborPosition)
                            RemoveFromArray(UnassignedPosition, arrUnassignedNodes)
                        End If
                    End If
                    If NodePosition = UBound(arrCells(CellIndex)) Then
                        NeighborPosition = 0
                    Else
                        NeighborPosition = NodePosition + 1
                    End If
                    If NodeCheck(arrAdjIntensity(arrCells(CellIndex)(NeighborPosition)), NeighborThreshold) Then
                        UnassignedPosition = InArray(arrCells(CellIndex)(NeighborPosition), arrUnassignedNodes)
                        If UnassignedPosition >= 0 Then
                            ReDim Preserve arrNodeList(UBound(arrNodeList) + 1)
                            arrNodeList(UBound(arrNodeList)) = arrCells(CellIndex)(NeighborPosition)
                            RemoveFromArray(UnassignedPosition, arrUnassignedNodes)
                        End If
                    End If
                    ' Only the first occurrence of the node in each cell is used.
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Function NodeCheck(ByVal curIntensity As Single, ByVal refIntensity As Single) As Boolean
        Dim output As Boolean
        output = False

        If curIntensity > refIntensity Then output = True

        Return output
    End Function

    ''' <summary>
    ''' Linear search that returns the position of the first match, or -1 if there is none.
    ''' </summary>
    Private Function InArray(ByVal Node As Single, ByRef NodeArray() As Single) As Single
        Dim intX As Single
        Dim index As Single

        index = -1
        For intX = LBound(NodeArray) To UBound(NodeArray)
            If NodeArray(intX) = Node Then
                index = intX
                Exit For
            End If
        Next

        Return index
    End Function

    ''' <summary>
    ''' Moves the last element into the removed slot and shrinks the array, which changes element
    ''' order; a single-element array becomes empty.
    ''' </summary>
    Private Sub RemoveFromArray(ByVal Index As Single, ByRef NodeArray() As Single)
        NodeArray(Index) = NodeArray(UBound(NodeArray))
        ReDim Preserve NodeArray(UBound(NodeArray) - 1)
    End Sub

    Private Function ReduceCells(ByRef arrAdjIntensity() As Single, ByVal HotSpotMin As Single) As Double()()
        'Reduces the valid cells to cells with at least 1 node less than or equal to the min intensity
        Dim intX As Double
        Dim intY, intW, intZ As Integer
        Dim arrCells(0)() As Double
        intZ = -1

        For intX = LBound(frmMain.arrCells) To UBound(frmMain.arrCells)
            For intY = LBound(frmMain.arrCells(intX)) To UBound(frmMain.arrCells(intX))
                ' One node at or below the cutoff is enough, and Exit For below stops the same
                ' cell from being copied twice.
                If arrAdjIntensity(frmMain.arrCells(intX)(intY)) <= HotSpotMin Then
                    intZ = intZ + 1
                    ReDim Preserve arrCells(intZ)

                    ' Each kept cell is copied element by element into its own new row, so
                    ' frmMain.arrCells is not changed.
                    ReDim arrCells(intZ)(UBound(frmMain.arrCells(intX)))

                    For intW = 0 To UBound(frmMain.arrCells(intX))
                        arrCells(intZ)(intW) = frmMain.arrCells(intX)(intW)
                    Next

                    Exit For
                End If
            Next
        Next

        Return arrCells
    End Function

End Module
