Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Imaging

Public Class frmMain

    Private RPMs As Single                                      'Rotations per minute

    Public Shared arrPoints(0, 0) As Single                     'Two dimensional array to store original points, columns in x, y, z order 
    Public Shared arrCells()() As Double                        'Array of arrays to store node numbers of the triangular elements
    Public Shared arrIntensity(0) As Single                     'One dimensional array to store the intensity value
    Private intensityMaxMin(1) As Single                        'One dimensional array to store the Max and Min intensity
    Private arrNormals(0, 2) As Single                          'Two dimensional array to store normals in x, y, z order
    Public Shared arrAdjPoints(0, 0) As Single                  'Two dimensional array to store the rotated points, columns in x, y, z order 
    Private arrAdjNormals(0, 2) As Single                       'Two dimensional array to store the rotated normals, columns in x, y, z order
    Public Shared arrAdjIntensity(0) As Single                  'One dimensional array to store the post processed intensity values
    Dim strFileName As String                                   'Filename of data to be processed

    Private Zoom As Single                                      'Variable to store current zoom percent
    Private refZoom As Single                                   'Variable to store the initial zoom fittign whole screen
    Private RotUp As Single                                     'Variable to store Up rotation - dir
    Private RotRight As Single                                  'Variable to store Right rotation - dir
    Private XShift As Single                                    'Variable to store x direction Shift - dir
    Private YShift As Single                                    'Variable to store y direction Shift - dir

    ''' <summary>
    ''' This is set from the UI thread, and the render loop clears it after reinitialising OpenGL.
    ''' </summary>
    Private ReInit As Boolean                                   'Flag to recenter and rotate at reset button
    Private Plot_Grid As Boolean                                'Checkbox flag to plot grid
    Private Plot_Model As Boolean                               'Checkbox flag to plot the 3D model
    Private Light_Param As Single                               'Variable to store lighting parameter.
    Private BkgColor As RGB                                     'Variable to store background color
    Private HotSpots() As Single                                'Array to store hot spots
    ''' <summary>
    ''' 0 treats high values as critical, and 1 treats low values as critical.
    ''' </summary>
    Private ColorMode As Integer                                'Color mode, min or max
    Private HotSpotMin As Single                                'Minimum stresses for Hot Spot Analysis parameters
    Private HotSpotSensitivity As Single                        'Stress sensitvity for Hot Spot Analysis parameters
    ''' <summary>
    ''' There is one row per hot spot. Column 0 holds the node number, and column k holds the value
    ''' for arrModes(k).
    ''' </summary>
    Private HotSpotParameters(,) As Single                      'Parameters for hot spots,1st Index locations, 2nd index parameter
    Private HotSpotRadius As Single                             'radius to analyze for hot spots
    Private arrModes() As String                                'array of the plot Modes / data sets
    Private SelectedHotSpot As Single                           'Selected Hot Spot

    Dim hDC As IntPtr                                           'Device context
    Private ReadOnly RotationLock As New Object                 'Held while the rotated points and normals are replaced

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        InitializeConstants()

        ' The device context is taken once from the picture box and used by the render loop for
        ' the rest of the session.
        hDC = Tao.Platform.Windows.User.GetDC(PictureBox.Handle)

    End Sub

    Private Sub frmMain_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed

        CloseOut()

    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        PictureBox.Top = MenuStrip.Bottom
        PictureBox.Left = 0
        PictureBox.Width = ctrlTabs.Left - PictureBox.Left
        PictureBox.Height = StatusBar.Top - MenuStrip.Bottom
        ' The render loop rebuilds the viewport from the new picture box size.
        ReInit = True                                           'Refresh the screen

    End Sub

#Region "Menu Strip"
    'File Menu
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        CloseOut()

    End Sub

    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click

        If LoadWorker.IsBusy Then Exit Sub                              'A load is still running
        Dim OpenFileDialog1 As New OpenFileDialog()                     'Open the Open Dialog Box
        With OpenFileDialog1
            .Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"     'Set Dialog Filter
            .ShowDialog()                                               'Show the Dialog
        End With
        If OpenFileDialog1.FileName <> "" Then                          'If file specified then...
            ' The render loop is asked to stop before the load replaces the arrays it draws; the
            ' load starts it again.
            If AnimateWorker.IsBusy Then AnimateWorker.CancelAsync()
            strFileName = OpenFileDialog1.FileName                      'Save the filename
            Me.Cursor = Cursors.WaitCursor                              'Set the mouse cursor to wait cursor
            StatusLabel.Text = "Loading Model ..."
            DataGridView.Visible = False
            SelectedHotSpot = 0
            LoadWorker.RunWorkerAsync(strFileName)
        End If


    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        Dim myAbout As New AboutBox                             'Created a new instance of About form
        myAbout.ShowDialog()                                    'Show the form as modal
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        myAbout.Dispose()                                       'Force release of the resource

    End Sub


    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click

        ' The border width is half the width difference, and the top offset is the title bar plus
        ' the top border. For example, width 800 with client width 784 gives 8, and height 776
        ' with client height 738 gives 38 - 8 = 30.
        Dim WidthFrame As Integer = (Me.Width - Me.ClientSize.Width) / 2
        Dim HeightFrame As Integer = (Me.Height - Me.ClientSize.Height) - WidthFrame

        Dim imgScreen As New Drawing.Bitmap(PictureBox.Width, PictureBox.Height)    'Create a blank bitmap based on picturebox size
        Dim myGraphic As Drawing.Graphics = Drawing.Graphics.FromImage(imgScreen)   'Create an instance of graphics & assign it to bitmap
        ' CopyFromScreen grabs desktop pixels. The capture is therefore taken before the save
        ' dialog opens, and anything lying over the picture box on screen appears in the image.
        myGraphic.CopyFromScreen(PictureBox.Location + DesktopLocation + New Point(WidthFrame, HeightFrame), New Point(0, 0), imgScreen.Size) 'Copy specifed rectangle of PictureBox image to bitmap
        Dim dlg As New SaveFileDialog                               'Create a SaveFileDialog instance
        dlg.Filter = "JPEG Image|*.jpg|Bitmap Image|*.bmp|Gif Image|*.gif|Tiff Image|*.tiff"
        dlg.Title = "Save the Image to a File"
        dlg.ShowDialog()
        If dlg.FileName <> "" Then                                  'If file specified then...
            ' The format follows the text after the last dot. Any other extension matches no case,
            ' and no file is written.
            Select Case dlg.FileName.Substring(dlg.FileName.LastIndexOf(".") + 1).ToLower
                'Try to find the file extension in filename suggested by SaveFileDialog. Save the bitmap with the case specific format
                Case "bmp"                                          'Bitmap extension
                    imgScreen.Save(dlg.FileName, Drawing.Imaging.ImageFormat.Bmp)
                Case "jpg", "jpeg"                                  'JPG extension
                    imgScreen.Save(dlg.FileName, Drawing.Imaging.ImageFormat.Jpeg)
                Case "gif"                                          'gif extension
                    imgScreen.Save(dlg.FileName, Drawing.Imaging.ImageFormat.Gif)
                Case "tif", "tiff"                                  'tiff extension
                    imgScreen.Save(dlg.FileName, Drawing.Imaging.ImageFormat.Tiff)
            End Select
        End If
        dlg.Dispose()                                               'Releases resources used by SaveFileDialog
        myGraphic.Dispose()
        imgScreen.Dispose()

    End Sub

    Private Sub VisitUsOnTheWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitUsOnTheWebToolStripMenuItem.Click

        System.Diagnostics.Process.Start("https://www.garnera.example/fem/3D_viewer.html")

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        Dim objSettings As New SettingsForm                         'Create an instance of SettingsForm
        objSettings.PlotGrid = Plot_Grid                            'Pass the variable
        objSettings.RPM = RPMs                                      'Pass the variable
        objSettings.LightIntensity = Light_Param                    'Pass the variable
        objSettings.PlotModel = Plot_Model                          'Pass the variable
        objSettings.HotSpotMin = HotSpotMin                         'Pass the variable
        objSettings.HotSpotSensitivity = HotSpotSensitivity         'Pass the variable
        objSettings.HotSpotRadius = HotSpotRadius                     'Pass the variable
        objSettings.ShowDialog()                                    'Shoe the dialog as modal
        ' Values are taken back only when the dialog reports UpdateSettings; otherwise the edits
        ' made in the dialog are discarded.
        If objSettings.UpdateSettings Then                          'If objSettings.UpdateSettings is true then
            Plot_Grid = objSettings.PlotGrid                        'Set plot grid from objSettings
            RPMs = objSettings.RPM                                  'Set RPM from objSettings
            Light_Param = objSettings.LightIntensity                'Se lighting parameter from objSettings
            ' Colours are kept on a 0 to 1 scale: 255 becomes 1.0 and 128 becomes about 0.502.
            BkgColor.R = objSettings.BkgColor.R / 255               'Retrieve RGB from objSettings & convert to 0 to 1 scale
            BkgColor.G = objSettings.BkgColor.G / 255               'Retrieve RGB from objSettings & convert to 0 to 1 scale
            BkgColor.B = objSettings.BkgColor.B / 255               'Retrieve RGB from objSettings & convert to 0 to 1 scale
            Plot_Model = objSettings.PlotModel
            HotSpotMin = objSettings.HotSpotMin
            HotSpotSensitivity = objSettings.HotSpotSensitivity
            HotSpotRadius = objSettings.HotSpotRadius
            ReInit = True                                           'Redraw the scene
        End If
        objSettings.Dispose()

    End Sub

    Private Sub mnuLoadSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadSample.Click

        If LoadWorker.IsBusy Then Exit Sub                          'A load is still running
        If AnimateWorker.IsBusy Then AnimateWorker.CancelAsync()
        strFileName = "garneRa Viewer data.txt"
        Me.Cursor = Cursors.WaitCursor                              'Set the mouse cursor to wait cursor
        StatusLabel.Text = "Loading Model ..."
        LoadWorker.RunWorkerAsync(strFileName)

    End Sub

#End Region

    Private Sub txtZoom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtZoom.KeyPress

        If e.KeyChar = vbCr Then                                    'If Enter key pressed then
            ' The entry is a percentage of the fitted view, and Zoom shrinks as the entry grows.
            ' With refZoom 4, an entry of 200 gives Zoom 2. Any entry that is not a positive number
            ' is refused, and the zoom stays as it was.
            If FEA_FileIO.ValidateData(txtZoom.Text) <> 1 OrElse CDbl(txtZoom.Text) <= 0 Then
                MsgBox("Zoom must be a positive number.", MsgBoxStyle.Critical, "Error")
            Else
                Zoom = refZoom * 100 / txtZoom.Text                 'Set zoom to specified value
                ReInit = True                                       'Set flag to update the screen
            End If
            txtZoom.SelectAll()                                     'Select all the texts
        End If

    End Sub

    Private Sub cmdRotDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotDown.Click

        ' Each click adds RPMs to the speed, so clicks add up: two clicks with RPMs 5 give 10.
        RotUp += RPMs

    End Sub

    Private Sub cmdRotUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotUp.Click

        RotUp -= RPMs

    End Sub

    Private Sub cmdRotRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotRight.Click

        RotRight += RPMs

    End Sub

    Private Sub cmdRotLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotLeft.Click

        RotRight -= RPMs

    End Sub

    Private Sub cmdRotStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRotStop.Click

        RotRight = 0
        RotUp = 0

    End Sub

    Private Sub cmdMovLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovLeft.Click

        ' Each shift step is 5% of the current Zoom, so a click moves the model the same fraction
        ' of the view at any zoom. Zoom 2 gives a step of 0.1.
        XShift -= 0.05 * Zoom

    End Sub

    Private Sub cmdMovRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovRight.Click

        XShift += 0.05 * Zoom

    End Sub

    Private Sub cmdMovUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovUp.Click

        YShift += 0.05 * Zoom

    End Sub

    Private Sub cmdMovDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovDown.Click

        YShift -= 0.05 * Zoom

    End Sub

    Private Sub cmdMovCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMovCenter.Click

        XShift = 0
        YShift = 0

    End Sub

    Private Sub cmdResetRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetRotation.Click

        cmdRotStop_Click(sender, e)
        ' Array assignment shares the array objects rather than copying them.
        SyncLock RotationLock
            arrAdjPoints = arrPoints
            arrAdjNormals = arrNormals
        End SyncLock

    End Sub

    Private Sub cmbPlotType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPlotType.SelectedIndexChanged

        Dim intLoadErr As Integer
        intLoadErr = FEA_FileIO.ReadIntensity(strFileName, cmbPlotType.Text, UBound(arrPoints))     'Read the intensity dataset specified
        ' With "None" the raw values are used as they are and both bounds are set to zero, which
        ' hides the legend.
        If cmbPlotType.Text <> "None" Then                                                          'In the case of "None" option selected
            intensityMaxMin = Array_Functions.FindMaxMin(arrIntensity)                              'Find the max & min intensity
            arrAdjIntensity = Array_Functions.Normalize(arrIntensity, intensityMaxMin)              'Normalize the intensity
        Else
            arrAdjIntensity = arrIntensity
            intensityMaxMin(0) = 0
            intensityMaxMin(1) = 0
        End If
        ' Hot spots depend on the dataset and the colour mode, so earlier results are dropped when
        ' the dataset changes.
        DisableCriticalPoints()                                                                     'Disable the critical points button
        UpdateLegend()                                                                              'Update legend
        ' Setting a radio button raises its CheckedChanged handler, which sets ColorMode and
        ' redraws the legend again.
        UpdateColorMode(cmbPlotType.Text)                                                           'Update Color Mode (Max or Min)

    End Sub

    Private Sub txtLegend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLegendMax.KeyDown, txtLegendMin.KeyDown

        If e.KeyCode = Keys.Escape Then UpdateLegend()

    End Sub

    Private Sub txtLegendMax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegendMax.KeyPress

        If e.KeyChar = vbCr Then
            MaxMin_Change()
            txtLegendMax.SelectAll()
        End If

    End Sub

    Private Sub txtLegendMin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLegendMin.KeyPress

        If e.KeyChar = vbCr Then
            MaxMin_Change()
            txtLegendMin.SelectAll()
        End If

    End Sub

    Private Sub txtLegend_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegendMax.LostFocus, txtLegendMin.LostFocus

        MaxMin_Change()

    End Sub

    Private Sub radMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMin.CheckedChanged

        ColorMode = 1
        UpdateLegend()

    End Sub

    Private Sub radMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMax.CheckedChanged

        ColorMode = 0
        UpdateLegend()

    End Sub

    Private Sub cmdViewChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewChange.Click

        cmdRotStop_Click(sender, e)                                                                             'Stop rotation
        cmdMovCenter_Click(sender, e)                                                                           'Center the model
        Zoom = refZoom                                                                                          'Set the zoom to initial zoom
        txtZoom.Text = 100                                                                                      'Reset zoom text
        ' Combo items are 1-based positions into HotSpots, added as index + 1. The HotSpots value
        ' is the node number, used here as a row index into arrNormals.
        SelectedHotSpot = HotSpots(cmbCriticalPoints.Text - 1)                                                  'Determine the location of the Hot Spot node

        Dim i As Integer                                                                                        'Loop variable
        Dim iCounter As Integer                                                                                 'Loop variable
        Dim angles As Single()                                                                                  'Angles about the x and y axes
        Dim normal As Single()                                                                                  'Normal vector at the hot spot
        normal = New Single() {arrNormals(SelectedHotSpot, 0), arrNormals(SelectedHotSpot, 1),
                               arrNormals(SelectedHotSpot, 2)}                                                  'Normal at the hot spot
        angles = Math_Functions.ManualRotateToVector(normal)                                                    'Rotate to align

        ' The rotation starts from the original arrays, which drops any spin so far, and applies Y
        ' before X. The two rotations do not commute, so this order must match the angles
        ' ManualRotateToVector returns.
        SyncLock RotationLock
            arrAdjPoints = Math_Functions.ManualRotateY(angles(1), arrPoints)                                   'Rotate about y-axis
            arrAdjNormals = Math_Functions.ManualRotateY(angles(1), arrNormals)                                 'Rotate about y-axis
            arrAdjPoints = Math_Functions.ManualRotateX(angles(0), arrAdjPoints)                                'Rotate about x-axis
            arrAdjNormals = Math_Functions.ManualRotateX(angles(0), arrAdjNormals)                              'Rotate about x-axis
        End SyncLock

        ' Rows of HotSpotParameters are sorted by node number and no longer follow HotSpots order,
        ' so the selected row is found by matching column 0.
        For i = 0 To UBound(HotSpotParameters)                                                                  'Loop through all the hot spots
            If HotSpotParameters(i, 0) = SelectedHotSpot Then Exit For                                          'Find the selected hot spot
        Next
        DataGridView.Rows.Clear()                                                                               'Clear current rows
        ' Column 0 is the node number, so values start at column 1. Grid rows are zero-based,
        ' hence iCounter - 1.
        For iCounter = 1 To UBound(HotSpotParameters, 2)                                                        'loop through all variables
            DataGridView.Rows.Add()
            DataGridView.Rows(iCounter - 1).Cells(0).Value = arrModes(iCounter)
            If InStr(LCase(arrModes(iCounter)), "log") Then
                ' Datasets with "log" in the name hold base-10 logarithms. They are shown
                ' converted back and rounded, so 3.5 shows as 3162.
                DataGridView.Rows(iCounter - 1).Cells(1).Value = System.Math.Round((10 ^ HotSpotParameters(i, iCounter)), 0)    'Round if log scale
            Else
                DataGridView.Rows(iCounter - 1).Cells(1).Value = HotSpotParameters(i, iCounter)
            End If
        Next
        DataGridView.Top = PictureBox.Top + 3
        DataGridView.Left = PictureBox.Right - 3 - DataGridView.Width
        DataGridView.Visible = True
        cmdClear.Enabled = True

    End Sub

    Private Sub cmdRefreshHotSpot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshHotSpot.Click

        If HotSpotWorker.IsBusy Then
            HotSpotWorker.CancelAsync()
        Else
            Me.Cursor = Cursors.WaitCursor                          'Set the mouse cursor to wait cursor
            ' The button keeps the arrow cursor while the form shows the wait cursor, since it now
            ' cancels the run.
            cmdRefreshHotSpot.Cursor = Cursors.Arrow
            ProgressBar.Value = 0                                   'Set progress bar to 0
            cmdRefreshHotSpot.Text = "Cancel"                       'Set button text to cancel
            cmbCriticalPoints.Items.Clear()                         'Clear the Dropdown control
            StatusLabel.Text = "Analyzing Hot Spots ..."            'Update the Status message
            HotSpotWorker.RunWorkerAsync()                          'Run the worker that find Hot Spots
        End If

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdClear.Click

        DataGridView.Visible = False
        SelectedHotSpot = 0

    End Sub

#Region "Subs & Functions"

    Private Sub CloseOut()

        ' The End that follows stops the process at once without raising further form events, so
        ' anything that must run on exit has to come before it.
        AnimateWorker.CancelAsync()
        End

    End Sub

    ''' <summary>
    ''' This also runs after every file load, so rotation, shift and the options chosen in the
    ''' Options dialog revert to the saved settings.
    ''' </summary>
    Private Sub InitializeConstants()

        RotUp = 0
        RotRight = 0
        XShift = 0
        YShift = 0
        Plot_Model = True
        ColorMode = 0
        RPMs = My.Settings.RPMs
        Plot_Grid = My.Settings.Plot_Grid
        Light_Param = My.Settings.Light_Param
        BkgColor.R = My.Settings.BkgColor_R
        BkgColor.G = My.Settings.BkgColor_G
        BkgColor.B = My.Settings.BkgColor_B
        HotSpotMin = My.Settings.HotSpotMin
        HotSpotSensitivity = My.Settings.HotSpotSensitivity
        HotSpotRadius = My.Settings.HotSpotRadius

    End Sub

    Private Sub EnableCriticalPoints()

        cmdViewChange.Enabled = True
        cmbCriticalPoints.Enabled = True
        ' This needs at least one item; callers fill the list first.
        cmbCriticalPoints.SelectedIndex = 0

    End Sub

    Private Sub DisableCriticalPoints()

        cmdViewChange.Enabled = False
        cmdClear.Enabled = False
        cmbCriticalPoints.Enabled = False
        cmbCriticalPoints.Items.Clear()

    End Sub

    Private Sub PopulatePlotMode(ByVal arrModes() As String)

        Dim i As Integer
        cmbPlotType.Items.Clear()
        For i = 0 To UBound(arrModes)
            cmbPlotType.Items.Add(arrModes(i))
        Next
        ' The items were just cleared, so SelectedIndex goes from -1 to 0 and always raises
        ' SelectedIndexChanged, which loads the first dataset. arrModes must hold at least one
        ' entry.
        cmbPlotType.SelectedIndex = 0

    End Sub

    Private Sub UpdateLegend()

        ' The two colour modes swap which stored bound appears in each box.
        If ColorMode = 1 Then
            txtLegendMin.Text = System.Math.Round(intensityMaxMin(1), 3)
            txtLegendMax.Text = System.Math.Round(intensityMaxMin(0), 3)
        Else
            txtLegendMax.Text = System.Math.Round(intensityMaxMin(1), 3)
            txtLegendMin.Text = System.Math.Round(intensityMaxMin(0), 3)
        End If
        ' The box texts are converted to numbers here. When neither bound is above zero, the
        ' legend is hidden.
        If txtLegendMax.Text > 0 Or txtLegendMin.Text > 0 Then
            pnlLegend.Visible = True
        Else
            pnlLegend.Visible = False
        End If

    End Sub

    Private Sub UpdateColorMode(ByVal PlotType As String)

        ' InStr returns a position, so any non-zero result counts as a match. Names containing
        ' "nf" or "safety", in any case, treat low values as the problem.
        If InStr(LCase(PlotType), "nf") Or InStr(LCase(PlotType), "safety") Then
            ColorMode = 1   'Min is problem
            radMin.Checked = True
        Else
            ColorMode = 0   'Max is problem
            radMax.Checked = True
        End If

    End Sub

    Private Sub MaxMin_Change()

        ' UpdateLegend swaps the boxes with the colour mode, so the maximum is read from the box
        ' that holds it in the current mode. Both entries are checked before CDbl runs, so
        ' conversion is only reached with text ValidateData accepts by returning 1. Equal bounds
        ' are refused as well, since they leave no range to normalise over.
        Dim txtMax As TextBox = If(ColorMode = 1, txtLegendMax, txtLegendMin)
        Dim txtMin As TextBox = If(ColorMode = 1, txtLegendMin, txtLegendMax)
        If FEA_FileIO.ValidateData(txtMax.Text) <> 1 Then
            MsgBox("Illegal Character Found in Maximum Value Entry.", MsgBoxStyle.Critical, "Error")
        ElseIf FEA_FileIO.ValidateData(txtMin.Text) <> 1 Then
            MsgBox("Illegal Character Found in Minimum Value Entry.", MsgBoxStyle.Critical, "Error")
        ElseIf CDbl(txtMax.Text) <= CDbl(txtMin.Text) Then
            MsgBox("Maximum Value less than or equal to Minimum Value.", MsgBoxStyle.Critical, "Error")
        Else
            ' On any error the stored bounds and colours stay as they were, and Escape restores
            ' the boxes from them.
            intensityMaxMin(0) = txtMax.Text                                                    'Change the Max & Min
            intensityMaxMin(1) = txtMin.Text
            arrAdjIntensity = Array_Functions.Normalize(arrIntensity, intensityMaxMin)          'Normalize the intensity set
        End If

    End Sub

#End Region

#Region "Background Worker"
    'This part of the module performs main activity running as a separate process.  
    'It also decouples GUI events from the intensive activities.

    Private Sub AnimateWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles AnimateWorker.DoWork

        Dim TimeCurrent As DateTime = Now                                               'Store the current time
        Dim TimePrevious As DateTime                                                    'Variable to store previous round time
        Dim TimeElapsed As Integer                                                      'Variable to store the time elapsed
        Dim radUp As Double
        Dim radRight As Double

        OpenGL.EnableOpenGL(e.Argument)                                                 'Enable OpenGL

        ReInit = True                                                                   'Force screen refresh     
        While Not AnimateWorker.CancellationPending                                     'loop until cancel button is pressed
            TimePrevious = TimeCurrent                                                  'This is done to execute the following codes independent of the CPU ticks
            TimeCurrent = Now                                                           'Get the current time again
            TimeElapsed = TimeCurrent.Subtract(TimePrevious).TotalMilliseconds          'Calculate the elapsed time
            ' RotUp is in revolutions per minute, and one revolution per minute is 2π rad per
            ' 60000 ms, or π/30000 rad per ms. So 10 RPM over a 50 ms frame turns about 0.052 rad.
            ' Scaling by elapsed time keeps the spin speed independent of the frame rate.
            radUp = System.Math.PI * RotUp * TimeElapsed / 30000                        'Calculate the elapsed angle radian
            radRight = System.Math.PI * RotRight * TimeElapsed / 30000                   'Calculate the elapsed angle radian
            ' Rotations are applied to the already rotated arrays, so they build up frame by
            ' frame. Points and normals must get the same angles in the same order, or the
            ' lighting stops matching the geometry. The lock keeps the Go and reset buttons from
            ' replacing the arrays partway through.
            SyncLock RotationLock
                arrAdjPoints = Math_Functions.ManualRotateX(radUp, arrAdjPoints)        'Calculate the incremental rotation
                arrAdjNormals = Math_Functions.ManualRotateX(radUp, arrAdjNormals)      'Calculate the incremental rotation
                arrAdjPoints = Math_Functions.ManualRotateY(radRight, arrAdjPoints)     'Calculate the incremental rotation
                arrAdjNormals = Math_Functions.ManualRotateY(radRight, arrAdjNormals)   'Calculate the incremental rotation
            End SyncLock
            ' ReInit is set from the UI thread and cleared only here. The projection is rebuilt on
            ' this thread because OpenGL was enabled on it at the start of DoWork.
            If ReInit Then                                                              'Initialize if ReInit flag is set
                OpenGL_Common.InitializeOpenGL(PictureBox.Width, PictureBox.Height,
                                               Zoom, Light_Param, BkgColor)                        'Initialize OpenGL
                ReInit = False                                                          'Revert to screen drawing mode
            End If
            ' The highlight radius is scaled by refZoom, the fitted zoom, so it follows the model
            ' size and not the current zoom.
            OpenGL_Common.DrawScene(hDC, arrAdjPoints, arrCells, arrAdjIntensity, arrAdjNormals, Zoom,
                                    XShift, YShift, Plot_Grid, Plot_Model, SelectedHotSpot,
                                    HotSpotRadius * refZoom, ColorMode)   'Draw the scene

        End While
        OpenGL.DisableOpenGL()                                                          'Disable the OpenGL environment

    End Sub

    Private Sub LoadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork

        Dim intLoadErr As Short
        intLoadErr = FEA_FileIO.ReadFile(e.Argument.ToString, LoadWorker, 5)                     'read in 3D geometry data from file
        If intLoadErr = 1 Then                                                                   'Continue only if a file is loaded
            intLoadErr = FEA_FileIO.ReadIntensity(e.Argument.ToString, "None", UBound(arrPoints))   'Read the intensity dataset specified
            arrAdjIntensity = arrIntensity
            If intLoadErr = 1 Then                                                               'Continue only if successful read
                arrModes = FEA_FileIO.ReadModes(strFileName)
                ' The mode list is handed back through e.Result because the combo box is filled on
                ' the UI thread, in RunWorkerCompleted.
                e.Result = arrModes
                InitializeConstants()
                ' The model is centred before the initial zoom is taken from its coordinates.
                FEA_FileIO.CenterModel(arrPoints)                                                       'Center the model
                Array_Functions.CalNormals(arrPoints, arrCells, arrNormals, LoadWorker, 5)           'Calculate normals and update progress bar
                refZoom = FEA_FileIO.SetZoom(arrPoints)                                             'Find the initial zoom
                Zoom = refZoom                                                                      'Update the default zoom
                'The entire screen should be recalculated
                ' Array assignment shares the array objects, so the adjusted arrays now refer to
                ' the same arrays as the originals.
                arrAdjPoints = arrPoints                                                            'Reset the adjusted variable, in case the file is saved
                arrAdjNormals = arrNormals                                                          'Reset the adjusted variable, in case the file is saved
                ReInit = True                                                                       'Update the screen
                ' The animation worker was asked to stop before the load, so it is started again
                ' once its last frame is done, and it receives the device context taken at form load.
                Do While AnimateWorker.IsBusy : Threading.Thread.Sleep(10) : Loop
                AnimateWorker.RunWorkerAsync(hDC)                                                   'Start the Animation worker
            End If
        End If

    End Sub

    Private Sub LoadWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles LoadWorker.ProgressChanged

        ' Several loading phases report progress, so the bar wraps to its minimum when full
        ' instead of stopping.
        If (ProgressBar.Value >= ProgressBar.Maximum) Then ProgressBar.Value = ProgressBar.Minimum
        ProgressBar.Increment(e.ProgressPercentage)

    End Sub

    Private Sub LoadWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted

        ' The bar is forced full at the end, whatever was reported.
        ProgressBar.Value = ProgressBar.Maximum
        ' A load that failed hands back no mode list; its reader has already said why.
        If e.Error Is Nothing AndAlso e.Result IsNot Nothing Then
            PopulatePlotMode(e.Result)
            txtZoom.Text = "100"
            mnuSaveAs.Enabled = True
            cmdRefreshHotSpot.Enabled = True
            UpdateFileName()
        Else
            StatusLabel.Text = "Loading Failed"
        End If
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub UpdateFileName()

        ' Longer names keep only their last 30 characters, so a 45-character path shows as "..."
        ' followed by its last 30.
        If Len(strFileName) > 30 Then                           'Trim very long file names if too long using right command
            StatusLabel.Text = "..." & Microsoft.VisualBasic.Right(strFileName, 30)
        Else
            StatusLabel.Text = strFileName
        End If

    End Sub

    Private Sub HotSpotWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles HotSpotWorker.DoWork

        HotSpots = Critical_Points.FindHotSpots(HotSpotWorker, HotSpotMin, HotSpotSensitivity, ColorMode)
        ' The result is only marked cancelled here. RunWorkerCompleted then sees e.Cancelled and
        ' skips listing the results.
        If HotSpotWorker.CancellationPending Then e.Cancel = True

    End Sub

    Private Sub HotSpotWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles HotSpotWorker.RunWorkerCompleted

        Dim iCounter As Integer
        If (e.Cancelled = True) Then                                                            'Canceled by user
            MsgBox("Hot Spot Analysis Cancelled.", MsgBoxStyle.Information, "Cancelled")
        ElseIf UBound(HotSpots) >= 0 Then                                                     'Node locations available
            ' An empty array has UBound -1, so reaching this loop means at least one hot spot was
            ' found.
            For iCounter = 0 To UBound(HotSpots)                                                'Loop through nodes
                cmbCriticalPoints.Items.Add(iCounter + 1)                                       'Populate critical points combobox
            Next
            EnableCriticalPoints()                                                              'Enable critical points
            ' There is one row per hot spot. Column 0 holds the node number and column k holds the
            ' value for dataset arrModes(k), so the column count follows the plot type list.
            ReDim HotSpotParameters(UBound(HotSpots), cmbPlotType.Items.Count - 1)              'Resize the hot spot parameters variable
            For iCounter = 0 To UBound(HotSpots)                                                'loop through all hot spots
                HotSpotParameters(iCounter, 0) = HotSpots(iCounter)                             'Copy hot spots back to HotSpotParameters array
            Next
            ' Only HotSpotParameters is sorted. HotSpots keeps the order the combo box was filled
            ' in, so the Go button has to search column 0 for the node instead of using the row
            ' index.
            HotSpotParameters = Array_Functions.BubbleSort(HotSpotParameters, 0)                'Sort based on element numbers
            FEA_FileIO.SeekNodeValues(strFileName, arrModes, HotSpotParameters)                 'Load in all the hot spot parameters
        Else
            MsgBox("No critical points found.", MsgBoxStyle.Information, "None Found")
        End If
        cmdRefreshHotSpot.Text = "Analyze"                                        'Set button text to analyze
        cmdRefreshHotSpot.Cursor = Cursors.Default
        UpdateFileName()
        ProgressBar.Value = ProgressBar.Maximum                                   'Finished processing Hot Spots, update progress bar
        Me.Cursor = Cursors.Default                                               'Set the mouse cursor to default cursor

    End Sub

    Private Sub HotSpotWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles HotSpotWorker.ProgressChanged

        StatusLabel.Text = "Analyzing Hot Spots ... " & e.UserState + 1 & " found."
        ' Adding the difference moves the bar to ProgressPercentage percent of Maximum, so a report
        ' of 100 fills it to 1001.
        ProgressBar.Increment((e.ProgressPercentage * ProgressBar.Maximum / 100) - ProgressBar.Value)

    End Sub

#End Region

End Class
