Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPlotType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRotate = New System.Windows.Forms.Label()
        Me.lblZoom = New System.Windows.Forms.Label()
        Me.txtZoom = New System.Windows.Forms.TextBox()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.ProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitUsOnTheWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadSample = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctrlTabs = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlLegend = New System.Windows.Forms.Panel()
        Me.radMin = New System.Windows.Forms.RadioButton()
        Me.radMax = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLegendMax = New System.Windows.Forms.TextBox()
        Me.txtLegendMin = New System.Windows.Forms.TextBox()
        Me.picLegend = New System.Windows.Forms.PictureBox()
        Me.cmdRotUp = New System.Windows.Forms.Button()
        Me.cmdResetRotation = New System.Windows.Forms.Button()
        Me.cmdMovCenter = New System.Windows.Forms.Button()
        Me.cmdRotDown = New System.Windows.Forms.Button()
        Me.cmdMovLeft = New System.Windows.Forms.Button()
        Me.cmdRotRight = New System.Windows.Forms.Button()
        Me.cmdMovRight = New System.Windows.Forms.Button()
        Me.cmdRotLeft = New System.Windows.Forms.Button()
        Me.cmdMovDown = New System.Windows.Forms.Button()
        Me.cmdRotStop = New System.Windows.Forms.Button()
        Me.cmdMovUp = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdRefreshHotSpot = New System.Windows.Forms.Button()
        Me.cmdViewChange = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbCriticalPoints = New System.Windows.Forms.ComboBox()
        Me.Sav = New System.Windows.Forms.GroupBox()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.AnimateWorker = New System.ComponentModel.BackgroundWorker()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.HotSpotWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataGridView = New System.Windows.Forms.DataGridView()
        Me.DataName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusBar.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.ctrlTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlLegend.SuspendLayout()
        CType(Me.picLegend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 391)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Plot Type"
        '
        'cmbPlotType
        '
        Me.cmbPlotType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlotType.FormattingEnabled = True
        Me.cmbPlotType.Location = New System.Drawing.Point(6, 407)
        Me.cmbPlotType.Name = "cmbPlotType"
        Me.cmbPlotType.Size = New System.Drawing.Size(70, 21)
        Me.cmbPlotType.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbPlotType, "Select a Dataset")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 368)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "%"
        '
        'lblRotate
        '
        Me.lblRotate.AutoSize = True
        Me.lblRotate.Location = New System.Drawing.Point(6, 3)
        Me.lblRotate.Name = "lblRotate"
        Me.lblRotate.Size = New System.Drawing.Size(39, 13)
        Me.lblRotate.TabIndex = 2
        Me.lblRotate.Text = "Rotate"
        '
        'lblZoom
        '
        Me.lblZoom.AutoSize = True
        Me.lblZoom.Location = New System.Drawing.Point(6, 349)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(34, 13)
        Me.lblZoom.TabIndex = 1
        Me.lblZoom.Text = "Zoom"
        '
        'txtZoom
        '
        Me.txtZoom.Location = New System.Drawing.Point(6, 365)
        Me.txtZoom.Name = "txtZoom"
        Me.txtZoom.Size = New System.Drawing.Size(39, 20)
        Me.txtZoom.TabIndex = 0
        Me.txtZoom.Text = "100"
        Me.txtZoom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.txtZoom, "Enter Zoom Factor")
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgressBar, Me.StatusLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 716)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(784, 22)
        Me.StatusBar.TabIndex = 4
        Me.StatusBar.Text = "No file loaded."
        '
        'ProgressBar
        '
        Me.ProgressBar.Maximum = 1001
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBar.Step = 1
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(123, 17)
        Me.StatusLabel.Text = "No Model File Loaded"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSaveAs, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(114, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Enabled = False
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(114, 22)
        Me.mnuSaveAs.Text = "S&ave As"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(114, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(116, 22)
        Me.mnuOptions.Text = "&Options"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisitUsOnTheWebToolStripMenuItem, Me.mnuAbout, Me.mnuLoadSample})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'VisitUsOnTheWebToolStripMenuItem
        '
        Me.VisitUsOnTheWebToolStripMenuItem.Name = "VisitUsOnTheWebToolStripMenuItem"
        Me.VisitUsOnTheWebToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.VisitUsOnTheWebToolStripMenuItem.Text = "&Visit Us on the Web"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(179, 22)
        Me.mnuAbout.Text = "&About"
        '
        'mnuLoadSample
        '
        Me.mnuLoadSample.Name = "mnuLoadSample"
        Me.mnuLoadSample.Size = New System.Drawing.Size(179, 22)
        Me.mnuLoadSample.Text = "&Load Sample Model"
        '
        'ctrlTabs
        '
        Me.ctrlTabs.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.ctrlTabs.Controls.Add(Me.TabPage1)
        Me.ctrlTabs.Controls.Add(Me.TabPage2)
        Me.ctrlTabs.Dock = System.Windows.Forms.DockStyle.Right
        Me.ctrlTabs.Location = New System.Drawing.Point(673, 24)
        Me.ctrlTabs.Multiline = True
        Me.ctrlTabs.Name = "ctrlTabs"
        Me.ctrlTabs.SelectedIndex = 0
        Me.ctrlTabs.Size = New System.Drawing.Size(111, 692)
        Me.ctrlTabs.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.pnlLegend)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lblRotate)
        Me.TabPage1.Controls.Add(Me.cmbPlotType)
        Me.TabPage1.Controls.Add(Me.cmdRotUp)
        Me.TabPage1.Controls.Add(Me.cmdResetRotation)
        Me.TabPage1.Controls.Add(Me.cmdMovCenter)
        Me.TabPage1.Controls.Add(Me.cmdRotDown)
        Me.TabPage1.Controls.Add(Me.cmdMovLeft)
        Me.TabPage1.Controls.Add(Me.cmdRotRight)
        Me.TabPage1.Controls.Add(Me.cmdMovRight)
        Me.TabPage1.Controls.Add(Me.cmdRotLeft)
        Me.TabPage1.Controls.Add(Me.cmdMovDown)
        Me.TabPage1.Controls.Add(Me.cmdRotStop)
        Me.TabPage1.Controls.Add(Me.cmdMovUp)
        Me.TabPage1.Controls.Add(Me.lblZoom)
        Me.TabPage1.Controls.Add(Me.txtZoom)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(84, 684)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Controls"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Shift"
        '
        'pnlLegend
        '
        Me.pnlLegend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlLegend.AutoSize = True
        Me.pnlLegend.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.pnlLegend.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLegend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLegend.Controls.Add(Me.radMin)
        Me.pnlLegend.Controls.Add(Me.radMax)
        Me.pnlLegend.Controls.Add(Me.Label5)
        Me.pnlLegend.Controls.Add(Me.txtLegendMax)
        Me.pnlLegend.Controls.Add(Me.txtLegendMin)
        Me.pnlLegend.Controls.Add(Me.picLegend)
        Me.pnlLegend.Location = New System.Drawing.Point(6, 472)
        Me.pnlLegend.Name = "pnlLegend"
        Me.pnlLegend.Size = New System.Drawing.Size(79, 209)
        Me.pnlLegend.TabIndex = 7
        Me.pnlLegend.Visible = False
        '
        'radMin
        '
        Me.radMin.AutoSize = True
        Me.radMin.Location = New System.Drawing.Point(29, 35)
        Me.radMin.Name = "radMin"
        Me.radMin.Size = New System.Drawing.Size(42, 17)
        Me.radMin.TabIndex = 18
        Me.radMin.Text = "Min"
        Me.ToolTip1.SetToolTip(Me.radMin, "Plot Minimum in Red")
        Me.radMin.UseVisualStyleBackColor = True
        '
        'radMax
        '
        Me.radMax.AutoSize = True
        Me.radMax.Checked = True
        Me.radMax.Location = New System.Drawing.Point(29, 53)
        Me.radMax.Name = "radMax"
        Me.radMax.Size = New System.Drawing.Size(45, 17)
        Me.radMax.TabIndex = 19
        Me.radMax.TabStop = True
        Me.radMax.Text = "Max"
        Me.ToolTip1.SetToolTip(Me.radMax, "Plot Maximum in Red")
        Me.radMax.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Legend"
        '
        'txtLegendMax
        '
        Me.txtLegendMax.Location = New System.Drawing.Point(28, 184)
        Me.txtLegendMax.Name = "txtLegendMax"
        Me.txtLegendMax.Size = New System.Drawing.Size(40, 20)
        Me.txtLegendMax.TabIndex = 4
        Me.txtLegendMax.Text = "Max"
        '
        'txtLegendMin
        '
        Me.txtLegendMin.Location = New System.Drawing.Point(28, 16)
        Me.txtLegendMin.Name = "txtLegendMin"
        Me.txtLegendMin.Size = New System.Drawing.Size(40, 20)
        Me.txtLegendMin.TabIndex = 3
        Me.txtLegendMin.Text = "Min"
        '
        'picLegend
        '
        Me.picLegend.Image = Global.My.Resources.Resources.Legend_1
        Me.picLegend.Location = New System.Drawing.Point(3, 16)
        Me.picLegend.Name = "picLegend"
        Me.picLegend.Size = New System.Drawing.Size(24, 188)
        Me.picLegend.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLegend.TabIndex = 0
        Me.picLegend.TabStop = False
        '
        'cmdRotUp
        '
        Me.cmdRotUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotUp.Image = Global.My.Resources.Resources.gds_rotate_up
        Me.cmdRotUp.Location = New System.Drawing.Point(24, 19)
        Me.cmdRotUp.Name = "cmdRotUp"
        Me.cmdRotUp.Size = New System.Drawing.Size(34, 34)
        Me.cmdRotUp.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdRotUp, "Increase Vertical Rotation Speed")
        Me.cmdRotUp.UseVisualStyleBackColor = True
        '
        'cmdResetRotation
        '
        Me.cmdResetRotation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdResetRotation.Image = CType(resources.GetObject("cmdResetRotation.Image"), System.Drawing.Image)
        Me.cmdResetRotation.Location = New System.Drawing.Point(43, 139)
        Me.cmdResetRotation.Name = "cmdResetRotation"
        Me.cmdResetRotation.Size = New System.Drawing.Size(34, 34)
        Me.cmdResetRotation.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmdResetRotation, "Reset Rotation")
        Me.cmdResetRotation.UseVisualStyleBackColor = True
        '
        'cmdMovCenter
        '
        Me.cmdMovCenter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMovCenter.Image = Global.My.Resources.Resources.Central1
        Me.cmdMovCenter.Location = New System.Drawing.Point(24, 312)
        Me.cmdMovCenter.Name = "cmdMovCenter"
        Me.cmdMovCenter.Size = New System.Drawing.Size(34, 34)
        Me.cmdMovCenter.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmdMovCenter, "Center Model")
        Me.cmdMovCenter.UseVisualStyleBackColor = True
        '
        'cmdRotDown
        '
        Me.cmdRotDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotDown.Image = Global.My.Resources.Resources.gds_rotate_down
        Me.cmdRotDown.Location = New System.Drawing.Point(24, 99)
        Me.cmdRotDown.Name = "cmdRotDown"
        Me.cmdRotDown.Size = New System.Drawing.Size(34, 34)
        Me.cmdRotDown.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdRotDown, "Decrease Vertical Rotation Speed")
        Me.cmdRotDown.UseVisualStyleBackColor = True
        '
        'cmdMovLeft
        '
        Me.cmdMovLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMovLeft.Image = Global.My.Resources.Resources.arrow_left
        Me.cmdMovLeft.Location = New System.Drawing.Point(6, 232)
        Me.cmdMovLeft.Name = "cmdMovLeft"
        Me.cmdMovLeft.Size = New System.Drawing.Size(34, 34)
        Me.cmdMovLeft.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.cmdMovLeft, "Shift Model Left")
        Me.cmdMovLeft.UseVisualStyleBackColor = True
        '
        'cmdRotRight
        '
        Me.cmdRotRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotRight.Image = Global.My.Resources.Resources.gds_rotate_right
        Me.cmdRotRight.Location = New System.Drawing.Point(43, 59)
        Me.cmdRotRight.Name = "cmdRotRight"
        Me.cmdRotRight.Size = New System.Drawing.Size(34, 34)
        Me.cmdRotRight.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdRotRight, "Increase Horizontal Rotation Speed")
        Me.cmdRotRight.UseVisualStyleBackColor = True
        '
        'cmdMovRight
        '
        Me.cmdMovRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMovRight.Image = Global.My.Resources.Resources.arrow_right
        Me.cmdMovRight.Location = New System.Drawing.Point(43, 232)
        Me.cmdMovRight.Name = "cmdMovRight"
        Me.cmdMovRight.Size = New System.Drawing.Size(34, 34)
        Me.cmdMovRight.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cmdMovRight, "Shift Model Right")
        Me.cmdMovRight.UseVisualStyleBackColor = True
        '
        'cmdRotLeft
        '
        Me.cmdRotLeft.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotLeft.Image = Global.My.Resources.Resources.gds_rotate_left
        Me.cmdRotLeft.Location = New System.Drawing.Point(6, 59)
        Me.cmdRotLeft.Name = "cmdRotLeft"
        Me.cmdRotLeft.Size = New System.Drawing.Size(34, 34)
        Me.cmdRotLeft.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdRotLeft, "Decrease Horizontal Rotation Speed")
        Me.cmdRotLeft.UseVisualStyleBackColor = True
        '
        'cmdMovDown
        '
        Me.cmdMovDown.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMovDown.Image = Global.My.Resources.Resources.arrow_down
        Me.cmdMovDown.Location = New System.Drawing.Point(24, 272)
        Me.cmdMovDown.Name = "cmdMovDown"
        Me.cmdMovDown.Size = New System.Drawing.Size(34, 34)
        Me.cmdMovDown.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.cmdMovDown, "Shift Model Down")
        Me.cmdMovDown.UseVisualStyleBackColor = True
        '
        'cmdRotStop
        '
        Me.cmdRotStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRotStop.Image = Global.My.Resources.Resources.stop_sign
        Me.cmdRotStop.Location = New System.Drawing.Point(6, 139)
        Me.cmdRotStop.Name = "cmdRotStop"
        Me.cmdRotStop.Size = New System.Drawing.Size(34, 34)
        Me.cmdRotStop.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.cmdRotStop, "Stop Rotation")
        Me.cmdRotStop.UseVisualStyleBackColor = True
        '
        'cmdMovUp
        '
        Me.cmdMovUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMovUp.Image = Global.My.Resources.Resources.arrow_up
        Me.cmdMovUp.Location = New System.Drawing.Point(24, 192)
        Me.cmdMovUp.Name = "cmdMovUp"
        Me.cmdMovUp.Size = New System.Drawing.Size(34, 34)
        Me.cmdMovUp.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.cmdMovUp, "Shift Model Up")
        Me.cmdMovUp.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.cmdClear)
        Me.TabPage2.Controls.Add(Me.cmdRefreshHotSpot)
        Me.TabPage2.Controls.Add(Me.cmdViewChange)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.cmbCriticalPoints)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(84, 684)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Critical Points"
        '
        'cmdClear
        '
        Me.cmdClear.Enabled = False
        Me.cmdClear.Location = New System.Drawing.Point(4, 120)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(71, 24)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClear, "Go to Selected Hot Spot")
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdRefreshHotSpot
        '
        Me.cmdRefreshHotSpot.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefreshHotSpot.Enabled = False
        Me.cmdRefreshHotSpot.Location = New System.Drawing.Point(4, 3)
        Me.cmdRefreshHotSpot.Name = "cmdRefreshHotSpot"
        Me.cmdRefreshHotSpot.Size = New System.Drawing.Size(71, 24)
        Me.cmdRefreshHotSpot.TabIndex = 3
        Me.cmdRefreshHotSpot.Text = "Analyze"
        Me.ToolTip1.SetToolTip(Me.cmdRefreshHotSpot, "Analyze Hot Spots")
        Me.cmdRefreshHotSpot.UseVisualStyleBackColor = True
        '
        'cmdViewChange
        '
        Me.cmdViewChange.Enabled = False
        Me.cmdViewChange.Location = New System.Drawing.Point(4, 90)
        Me.cmdViewChange.Name = "cmdViewChange"
        Me.cmdViewChange.Size = New System.Drawing.Size(71, 24)
        Me.cmdViewChange.TabIndex = 2
        Me.cmdViewChange.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdViewChange, "Go to Selected Hot Spot")
        Me.cmdViewChange.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(-3, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Select Hot Spot"
        '
        'cmbCriticalPoints
        '
        Me.cmbCriticalPoints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCriticalPoints.Enabled = False
        Me.cmbCriticalPoints.FormattingEnabled = True
        Me.cmbCriticalPoints.Items.AddRange(New Object() {"Minimum"})
        Me.cmbCriticalPoints.Location = New System.Drawing.Point(0, 63)
        Me.cmbCriticalPoints.Name = "cmbCriticalPoints"
        Me.cmbCriticalPoints.Size = New System.Drawing.Size(83, 21)
        Me.cmbCriticalPoints.TabIndex = 0
        '
        'Sav
        '
        Me.Sav.Location = New System.Drawing.Point(226, 142)
        Me.Sav.Name = "Sav"
        Me.Sav.Size = New System.Drawing.Size(179, 98)
        Me.Sav.TabIndex = 8
        Me.Sav.TabStop = False
        Me.Sav.Text = "Saving..."
        '
        'PictureBox
        '
        Me.PictureBox.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.PictureBox.Location = New System.Drawing.Point(0, 27)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(675, 662)
        Me.PictureBox.TabIndex = 0
        Me.PictureBox.TabStop = False
        '
        'AnimateWorker
        '
        Me.AnimateWorker.WorkerSupportsCancellation = True
        '
        'LoadWorker
        '
        Me.LoadWorker.WorkerReportsProgress = True
        '
        'HotSpotWorker
        '
        Me.HotSpotWorker.WorkerReportsProgress = True
        Me.HotSpotWorker.WorkerSupportsCancellation = True
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.AllowUserToOrderColumns = True
        Me.DataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.ColumnHeadersVisible = False
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataName, Me.DataValue})
        Me.DataGridView.Location = New System.Drawing.Point(471, 31)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.RowHeadersWidth = 10
        Me.DataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView.Size = New System.Drawing.Size(200, 130)
        Me.DataGridView.TabIndex = 4
        Me.DataGridView.Visible = False
        '
        'DataName
        '
        Me.DataName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataName.HeaderText = "Name"
        Me.DataName.MaxInputLength = 20
        Me.DataName.Name = "DataName"
        Me.DataName.ReadOnly = True
        Me.DataName.Width = 5
        '
        'DataValue
        '
        Me.DataValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataValue.HeaderText = "Value"
        Me.DataValue.MaxInputLength = 20
        Me.DataValue.Name = "DataValue"
        Me.DataValue.ReadOnly = True
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(784, 738)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.ctrlTabs)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.PictureBox)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(750, 750)
        Me.Name = "frmMain"
        Me.Text = "3D Model Viewer - garneRa.com"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ctrlTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.pnlLegend.ResumeLayout(False)
        Me.pnlLegend.PerformLayout()
        CType(Me.picLegend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents lblZoom As System.Windows.Forms.Label
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitUsOnTheWebToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRotUp As System.Windows.Forms.Button
    Friend WithEvents lblRotate As System.Windows.Forms.Label
    Friend WithEvents cmdRotDown As System.Windows.Forms.Button
    Friend WithEvents cmdRotRight As System.Windows.Forms.Button
    Friend WithEvents cmdRotLeft As System.Windows.Forms.Button
    Friend WithEvents cmdRotStop As System.Windows.Forms.Button
    Friend WithEvents cmdMovCenter As System.Windows.Forms.Button
    Friend WithEvents cmdMovLeft As System.Windows.Forms.Button
    Friend WithEvents cmdMovRight As System.Windows.Forms.Button
    Friend WithEvents cmdMovDown As System.Windows.Forms.Button
    Friend WithEvents cmdMovUp As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdResetRotation As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPlotType As System.Windows.Forms.ComboBox
    Friend WithEvents ctrlTabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents pnlLegend As System.Windows.Forms.Panel
    Friend WithEvents picLegend As System.Windows.Forms.PictureBox
    Friend WithEvents txtLegendMax As System.Windows.Forms.TextBox
    Friend WithEvents txtLegendMin As System.Windows.Forms.TextBox
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sav As System.Windows.Forms.GroupBox
    Friend WithEvents AnimateWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmbCriticalPoints As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdViewChange As System.Windows.Forms.Button
    Friend WithEvents cmdRefreshHotSpot As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents HotSpotWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents radMin As System.Windows.Forms.RadioButton
    Friend WithEvents radMax As System.Windows.Forms.RadioButton
    Friend WithEvents mnuLoadSample As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DataName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtZoom As System.Windows.Forms.TextBox

End Class
