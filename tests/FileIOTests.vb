Imports System.ComponentModel
Imports System.IO

' The loaders fill frmMain's shared arrays, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class FileIOTests

    Private Const Sample As String = "garneRa Viewer data.txt"               'Shipped beside the program
    Private ReadOnly Worker As New BackgroundWorker With {.WorkerReportsProgress = True}

    Private Shared Function WriteModel(ParamArray lines() As String) As String
        Dim strFileName As String = Path.GetTempFileName()
        File.WriteAllLines(strFileName, lines)
        Return strFileName
    End Function

    Private Shared ReadOnly Header() As String = {"# vtk DataFile Version 2.0", "two quads", "ASCII", "DATASET POLYDATA"}
    Private Shared ReadOnly Points() As String = {"POINTS 6 float", "2 0 0", "6 0 0", "10 0 0", "2 4 1", "6 4 1", "10 4 1"}
    Private Shared ReadOnly Polygons() As String = {"POLYGONS 2 10", "4 0 1 4 3", "4 1 2 5 4"}
    Private Shared ReadOnly Data() As String = {"POINT_DATA 6", "SCALARS Alpha float", "LOOKUP_TABLE default", "1", "2", "3", "4", "5", "6",
                                                "SCALARS Beta float", "LOOKUP_TABLE default", "0.5", "0.25", "0", "-1", "7", "8"}

    <Fact>
    Public Sub LoadsPointsCellsModesAndDatasets()
        Dim strFileName As String = WriteModel(Header.Concat(Points).Concat(Polygons).Concat(Data).ToArray())

        Assert.Equal(1S, FEA_FileIO.ReadFile(strFileName, Worker, 5))
        Assert.Equal(5, UBound(frmMain.arrPoints))
        Assert.Equal(4.0!, frmMain.arrPoints(4, 1))
        Assert.Equal(2, frmMain.arrCells.Length)
        Assert.Equal(New Double() {1, 2, 5, 4}, frmMain.arrCells(1))
        Assert.Equal(New String() {"None", "Alpha", "Beta"}, FEA_FileIO.ReadModes(strFileName))
        Assert.Equal(1S, FEA_FileIO.ReadIntensity(strFileName, "Beta", 5))
        Assert.Equal(New Single() {0.5, 0.25, 0, -1, 7, 8}, frmMain.arrIntensity)
        Assert.Equal(1S, FEA_FileIO.ReadIntensity(strFileName, "None", 5))
        Assert.Equal(New Single() {-1, -1, -1, -1, -1, -1}, frmMain.arrIntensity)
    End Sub

    <Fact>
    Public Sub ReportsMissingSectionsAndDatasets()
        Assert.Equal(1020S, FEA_FileIO.ReadFile(WriteModel(Header.Concat(Polygons).ToArray()), Worker, 5))
        Assert.Equal(1021S, FEA_FileIO.ReadFile(WriteModel(Header.Concat(Points).Concat(Data).ToArray()), Worker, 5))
        Assert.Equal(1022S, FEA_FileIO.ReadIntensity(WriteModel(Header.Concat(Points).Concat(Data).ToArray()), "Gamma", 5))
    End Sub

    <Fact>
    Public Sub CentresTheModelAndFitsTheZoom()
        Dim arrPoints(,) As Single = {{2, 0, 0}, {10, 4, 1}, {6, 4, 1}}

        FEA_FileIO.CenterModel(arrPoints)

        Assert.Equal(New Single(,) {{-4, -2, -0.5}, {4, 2, 0.5}, {0, 2, 0.5}}, arrPoints)
        ' The farthest point lies sqrt(20.25) = 4.5 from the origin, so the sphere is 9 across.
        Assert.Equal(13.5!, FEA_FileIO.SetZoom(arrPoints))
    End Sub

    <Fact>
    Public Sub LoadsTheShippedSampleWithItsThreeDatasets()
        Dim arrModes() As String

        Assert.Equal(1S, FEA_FileIO.ReadFile(Sample, Worker, 5))
        arrModes = FEA_FileIO.ReadModes(Sample)
        Assert.Equal(4, arrModes.Length)
        Assert.Contains(arrModes, Function(m) InStr(LCase(m), "safety") > 0)
        Assert.Contains(arrModes, Function(m) InStr(LCase(m), "log") > 0)
        For Each strMode As String In arrModes
            Assert.Equal(1S, FEA_FileIO.ReadIntensity(Sample, strMode, UBound(frmMain.arrPoints)))
        Next
    End Sub

    <Fact>
    Public Sub FindsEachSeparatePeakOfTheSampleAsAHotSpot()
        Dim HotSpotWorker As New BackgroundWorker With {.WorkerReportsProgress = True}
        Dim arrModes() As String

        FEA_FileIO.ReadFile(Sample, Worker, 5)
        arrModes = FEA_FileIO.ReadModes(Sample)
        FEA_FileIO.ReadIntensity(Sample, arrModes(1), UBound(frmMain.arrPoints))
        frmMain.arrAdjIntensity = Array_Functions.Normalize(frmMain.arrIntensity, Array_Functions.FindMaxMin(frmMain.arrIntensity))

        Dim HotSpots() As Single = Critical_Points.FindHotSpots(HotSpotWorker, 0.2, 0.05, 0)

        Assert.True(HotSpots.Length > 1)
        ' The first seed is the highest value of the dataset.
        Assert.Equal(1.0!, frmMain.arrAdjIntensity(HotSpots(0)))
    End Sub

End Class
