<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkPlotGrid = New System.Windows.Forms.CheckBox()
        Me.chkPlotModel = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudRPM = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudLightIntensity = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudHotSpotMin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudHotSpotSensitivity = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudHotSpotRadius = New System.Windows.Forms.NumericUpDown()
        Me.cmdBkgColor = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.nudRPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLightIntensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHotSpotMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHotSpotSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHotSpotRadius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkPlotGrid
        '
        Me.chkPlotGrid.AutoSize = True
        Me.chkPlotGrid.Location = New System.Drawing.Point(12, 12)
        Me.chkPlotGrid.Name = "chkPlotGrid"
        Me.chkPlotGrid.TabIndex = 0
        Me.chkPlotGrid.Text = "Plot Grid"
        Me.chkPlotGrid.UseVisualStyleBackColor = True
        '
        'chkPlotModel
        '
        Me.chkPlotModel.AutoSize = True
        Me.chkPlotModel.Location = New System.Drawing.Point(12, 38)
        Me.chkPlotModel.Name = "chkPlotModel"
        Me.chkPlotModel.TabIndex = 1
        Me.chkPlotModel.Text = "Plot Model"
        Me.chkPlotModel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Rotation Speed (RPM)"
        '
        'nudRPM
        '
        Me.nudRPM.DecimalPlaces = 1
        Me.nudRPM.Increment = New Decimal(1R)
        Me.nudRPM.Location = New System.Drawing.Point(177, 64)
        Me.nudRPM.Maximum = New Decimal(100)
        Me.nudRPM.Minimum = New Decimal(0)
        Me.nudRPM.Name = "nudRPM"
        Me.nudRPM.Size = New System.Drawing.Size(75, 20)
        Me.nudRPM.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Light Intensity"
        '
        'nudLightIntensity
        '
        Me.nudLightIntensity.DecimalPlaces = 2
        Me.nudLightIntensity.Increment = New Decimal(0.05R)
        Me.nudLightIntensity.Location = New System.Drawing.Point(177, 90)
        Me.nudLightIntensity.Maximum = New Decimal(1)
        Me.nudLightIntensity.Minimum = New Decimal(0)
        Me.nudLightIntensity.Name = "nudLightIntensity"
        Me.nudLightIntensity.Size = New System.Drawing.Size(75, 20)
        Me.nudLightIntensity.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 118)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Hot Spot Minimum"
        '
        'nudHotSpotMin
        '
        Me.nudHotSpotMin.DecimalPlaces = 2
        Me.nudHotSpotMin.Increment = New Decimal(0.05R)
        Me.nudHotSpotMin.Location = New System.Drawing.Point(177, 116)
        Me.nudHotSpotMin.Maximum = New Decimal(1)
        Me.nudHotSpotMin.Minimum = New Decimal(0)
        Me.nudHotSpotMin.Name = "nudHotSpotMin"
        Me.nudHotSpotMin.Size = New System.Drawing.Size(75, 20)
        Me.nudHotSpotMin.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Hot Spot Sensitivity"
        '
        'nudHotSpotSensitivity
        '
        Me.nudHotSpotSensitivity.DecimalPlaces = 3
        Me.nudHotSpotSensitivity.Increment = New Decimal(0.01R)
        Me.nudHotSpotSensitivity.Location = New System.Drawing.Point(177, 142)
        Me.nudHotSpotSensitivity.Maximum = New Decimal(1)
        Me.nudHotSpotSensitivity.Minimum = New Decimal(0)
        Me.nudHotSpotSensitivity.Name = "nudHotSpotSensitivity"
        Me.nudHotSpotSensitivity.Size = New System.Drawing.Size(75, 20)
        Me.nudHotSpotSensitivity.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Hot Spot Radius"
        '
        'nudHotSpotRadius
        '
        Me.nudHotSpotRadius.DecimalPlaces = 3
        Me.nudHotSpotRadius.Increment = New Decimal(0.005R)
        Me.nudHotSpotRadius.Location = New System.Drawing.Point(177, 168)
        Me.nudHotSpotRadius.Maximum = New Decimal(1)
        Me.nudHotSpotRadius.Minimum = New Decimal(0)
        Me.nudHotSpotRadius.Name = "nudHotSpotRadius"
        Me.nudHotSpotRadius.Size = New System.Drawing.Size(75, 20)
        Me.nudHotSpotRadius.TabIndex = 6
        '
        'cmdBkgColor
        '
        Me.cmdBkgColor.Location = New System.Drawing.Point(12, 198)
        Me.cmdBkgColor.Name = "cmdBkgColor"
        Me.cmdBkgColor.Size = New System.Drawing.Size(150, 24)
        Me.cmdBkgColor.TabIndex = 7
        Me.cmdBkgColor.Text = "Background Colour..."
        Me.cmdBkgColor.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(96, 234)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 24)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(177, 234)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 24)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'SettingsForm
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(264, 270)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdBkgColor)
        Me.Controls.Add(Me.nudHotSpotRadius)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudHotSpotSensitivity)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudHotSpotMin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudLightIntensity)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudRPM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkPlotModel)
        Me.Controls.Add(Me.chkPlotGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        CType(Me.nudRPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLightIntensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHotSpotMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHotSpotSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHotSpotRadius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkPlotGrid As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlotModel As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudRPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLightIntensity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudHotSpotMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudHotSpotSensitivity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudHotSpotRadius As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdBkgColor As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
