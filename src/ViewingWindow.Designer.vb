<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewingWindow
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewingWindow))
        Me.ButtonFaces = New System.Windows.Forms.ImageList(Me.components)
        Me.StartPoint = New System.Windows.Forms.TrackBar
        Me.Offset = New System.Windows.Forms.TrackBar
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdZeroVoltageOffset = New System.Windows.Forms.Button
        Me.txtYScaleKnobValue = New System.Windows.Forms.Label
        Me.txtXScaleKnobValue = New System.Windows.Forms.Label
        Me.txtTimeIndex = New System.Windows.Forms.Label
        Me.xScale = New System.Windows.Forms.ComboBox
        Me.lblIndex = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtOffset = New System.Windows.Forms.Label
        Me.yScale = New System.Windows.Forms.ComboBox
        Me.lblOffset = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.VoffsetMax = New System.Windows.Forms.TrackBar
        Me.VoffsetMin = New System.Windows.Forms.TrackBar
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TraceCursorEnd = New System.Windows.Forms.TrackBar
        Me.TraceCursorStart = New System.Windows.Forms.TrackBar
        Me.Label7 = New System.Windows.Forms.Label
        Me.Screen = New System.Windows.Forms.Panel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.FFTDisplayMagnitude = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.FFTDisplayDecibel = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label30 = New System.Windows.Forms.Label
        Me.LogicLevel = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.LAZoom = New System.Windows.Forms.TrackBar
        Me.Label23 = New System.Windows.Forms.Label
        Me.LAStartPoint = New System.Windows.Forms.TrackBar
        Me.LAScreen = New System.Windows.Forms.Panel
        Me.cmdFakeData = New System.Windows.Forms.Button
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.bv = New System.ComponentModel.Design.ByteViewer
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog
        Me.ofdData = New System.Windows.Forms.OpenFileDialog
        Me.ofdConfig = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditTraceParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.sfdConfig = New System.Windows.Forms.SaveFileDialog
        Me.sfdScreenShot = New System.Windows.Forms.SaveFileDialog
        Me.CursorInfo1 = New XMLDataViewer.CursorInfo
        Me.DataWindow = New XMLDataViewer.ProfileInfo
        Me.VerticalLabel2 = New XMLDataViewer.VerticalLabel
        Me.VerticalLabel1 = New XMLDataViewer.VerticalLabel
        Me.yScaleKnob = New XMLDataViewer.KnobAndButs
        Me.xScaleKnob = New XMLDataViewer.KnobAndButs
        Me.VerticalLabel3 = New XMLDataViewer.VerticalLabel
        Me.LaInputSettings1 = New XMLDataViewer.LAInputSettings
        Me.LaInputSettings2 = New XMLDataViewer.LAInputSettings
        Me.LaInputSettings3 = New XMLDataViewer.LAInputSettings
        Me.LaInputSettings4 = New XMLDataViewer.LAInputSettings
        CType(Me.StartPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.VoffsetMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoffsetMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TraceCursorEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TraceCursorStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.FFTDisplayMagnitude, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FFTDisplayDecibel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.LogicLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LAZoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LAStartPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonFaces
        '
        Me.ButtonFaces.ImageStream = CType(resources.GetObject("ButtonFaces.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ButtonFaces.TransparentColor = System.Drawing.Color.Transparent
        Me.ButtonFaces.Images.SetKeyName(0, "ZoomTo")
        '
        'StartPoint
        '
        Me.StartPoint.AutoSize = False
        Me.StartPoint.Location = New System.Drawing.Point(219, 451)
        Me.StartPoint.Name = "StartPoint"
        Me.StartPoint.Size = New System.Drawing.Size(810, 16)
        Me.StartPoint.TabIndex = 4
        Me.StartPoint.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Offset
        '
        Me.Offset.AutoSize = False
        Me.Offset.Location = New System.Drawing.Point(207, 40)
        Me.Offset.Maximum = 400
        Me.Offset.Name = "Offset"
        Me.Offset.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Offset.Size = New System.Drawing.Size(16, 410)
        Me.Offset.TabIndex = 13
        Me.Offset.TickStyle = System.Windows.Forms.TickStyle.None
        Me.Offset.Value = 200
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cmdZeroVoltageOffset)
        Me.Panel2.Controls.Add(Me.txtYScaleKnobValue)
        Me.Panel2.Controls.Add(Me.txtXScaleKnobValue)
        Me.Panel2.Controls.Add(Me.yScaleKnob)
        Me.Panel2.Controls.Add(Me.xScaleKnob)
        Me.Panel2.Controls.Add(Me.txtTimeIndex)
        Me.Panel2.Controls.Add(Me.xScale)
        Me.Panel2.Controls.Add(Me.lblIndex)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtOffset)
        Me.Panel2.Controls.Add(Me.yScale)
        Me.Panel2.Controls.Add(Me.lblOffset)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(17, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(146, 455)
        Me.Panel2.TabIndex = 15
        '
        'cmdZeroVoltageOffset
        '
        Me.cmdZeroVoltageOffset.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdZeroVoltageOffset.Location = New System.Drawing.Point(34, 380)
        Me.cmdZeroVoltageOffset.Name = "cmdZeroVoltageOffset"
        Me.cmdZeroVoltageOffset.Size = New System.Drawing.Size(69, 20)
        Me.cmdZeroVoltageOffset.TabIndex = 34
        Me.cmdZeroVoltageOffset.Text = "Zero Offset"
        Me.cmdZeroVoltageOffset.UseVisualStyleBackColor = False
        '
        'txtYScaleKnobValue
        '
        Me.txtYScaleKnobValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtYScaleKnobValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtYScaleKnobValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYScaleKnobValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtYScaleKnobValue.Location = New System.Drawing.Point(19, 309)
        Me.txtYScaleKnobValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtYScaleKnobValue.Name = "txtYScaleKnobValue"
        Me.txtYScaleKnobValue.Size = New System.Drawing.Size(100, 20)
        Me.txtYScaleKnobValue.TabIndex = 33
        Me.txtYScaleKnobValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtXScaleKnobValue
        '
        Me.txtXScaleKnobValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtXScaleKnobValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtXScaleKnobValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXScaleKnobValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtXScaleKnobValue.Location = New System.Drawing.Point(20, 144)
        Me.txtXScaleKnobValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtXScaleKnobValue.Name = "txtXScaleKnobValue"
        Me.txtXScaleKnobValue.Size = New System.Drawing.Size(100, 20)
        Me.txtXScaleKnobValue.TabIndex = 32
        Me.txtXScaleKnobValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeIndex
        '
        Me.txtTimeIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTimeIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTimeIndex.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeIndex.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTimeIndex.Location = New System.Drawing.Point(20, 427)
        Me.txtTimeIndex.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTimeIndex.Name = "txtTimeIndex"
        Me.txtTimeIndex.Size = New System.Drawing.Size(100, 20)
        Me.txtTimeIndex.TabIndex = 29
        Me.txtTimeIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xScale
        '
        Me.xScale.FormattingEnabled = True
        Me.xScale.Items.AddRange(New Object() {"1 - 10 us", "10 - 100 us", "100 - 1000 us", "1 - 10 ms", "10 - 100 ms", "100 - 1000 ms"})
        Me.xScale.Location = New System.Drawing.Point(12, 20)
        Me.xScale.Name = "xScale"
        Me.xScale.Size = New System.Drawing.Size(118, 21)
        Me.xScale.TabIndex = 13
        '
        'lblIndex
        '
        Me.lblIndex.AutoSize = True
        Me.lblIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndex.Location = New System.Drawing.Point(23, 408)
        Me.lblIndex.Name = "lblIndex"
        Me.lblIndex.Size = New System.Drawing.Size(93, 13)
        Me.lblIndex.TabIndex = 28
        Me.lblIndex.Text = "Trigger Offset :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(40, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "X Scale :"
        '
        'txtOffset
        '
        Me.txtOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtOffset.Location = New System.Drawing.Point(20, 357)
        Me.txtOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtOffset.Name = "txtOffset"
        Me.txtOffset.Size = New System.Drawing.Size(100, 20)
        Me.txtOffset.TabIndex = 27
        Me.txtOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'yScale
        '
        Me.yScale.FormattingEnabled = True
        Me.yScale.Items.AddRange(New Object() {"1-10 mV", "10-100 mV", "100-1000 mV", "1-10 V", "10-100 V", "100-1000 V"})
        Me.yScale.Location = New System.Drawing.Point(13, 184)
        Me.yScale.Name = "yScale"
        Me.yScale.Size = New System.Drawing.Size(117, 21)
        Me.yScale.TabIndex = 15
        '
        'lblOffset
        '
        Me.lblOffset.AutoSize = True
        Me.lblOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.Location = New System.Drawing.Point(22, 337)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(96, 13)
        Me.lblOffset.TabIndex = 26
        Me.lblOffset.Text = "Voltage Offset :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(40, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Y Scale :"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(-1, 230)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1091, 533)
        Me.TabControl1.TabIndex = 19
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.VerticalLabel2)
        Me.TabPage1.Controls.Add(Me.VerticalLabel1)
        Me.TabPage1.Controls.Add(Me.VoffsetMax)
        Me.TabPage1.Controls.Add(Me.VoffsetMin)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.TraceCursorEnd)
        Me.TabPage1.Controls.Add(Me.TraceCursorStart)
        Me.TabPage1.Controls.Add(Me.StartPoint)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Screen)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Offset)
        Me.TabPage1.Controls.Add(Me.VerticalLabel3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1083, 507)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Waveform View"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'VoffsetMax
        '
        Me.VoffsetMax.AutoSize = False
        Me.VoffsetMax.Location = New System.Drawing.Point(1049, 41)
        Me.VoffsetMax.Maximum = 400
        Me.VoffsetMax.Name = "VoffsetMax"
        Me.VoffsetMax.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VoffsetMax.Size = New System.Drawing.Size(16, 410)
        Me.VoffsetMax.TabIndex = 30
        Me.VoffsetMax.TickStyle = System.Windows.Forms.TickStyle.None
        Me.VoffsetMax.Value = 400
        '
        'VoffsetMin
        '
        Me.VoffsetMin.AutoSize = False
        Me.VoffsetMin.Location = New System.Drawing.Point(1028, 42)
        Me.VoffsetMin.Maximum = 400
        Me.VoffsetMin.Name = "VoffsetMin"
        Me.VoffsetMin.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VoffsetMin.Size = New System.Drawing.Size(16, 410)
        Me.VoffsetMin.TabIndex = 29
        Me.VoffsetMin.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(132, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(81, 16)
        Me.Label31.TabIndex = 28
        Me.Label31.Text = "Cursor End"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(132, 2)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 16)
        Me.Label32.TabIndex = 27
        Me.Label32.Text = "Cursor Start"
        '
        'TraceCursorEnd
        '
        Me.TraceCursorEnd.AutoSize = False
        Me.TraceCursorEnd.Location = New System.Drawing.Point(222, 23)
        Me.TraceCursorEnd.Maximum = 800
        Me.TraceCursorEnd.Minimum = 1
        Me.TraceCursorEnd.Name = "TraceCursorEnd"
        Me.TraceCursorEnd.Size = New System.Drawing.Size(810, 16)
        Me.TraceCursorEnd.TabIndex = 26
        Me.TraceCursorEnd.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TraceCursorEnd.Value = 800
        '
        'TraceCursorStart
        '
        Me.TraceCursorStart.AutoSize = False
        Me.TraceCursorStart.Location = New System.Drawing.Point(222, 3)
        Me.TraceCursorStart.Maximum = 800
        Me.TraceCursorStart.Name = "TraceCursorStart"
        Me.TraceCursorStart.Size = New System.Drawing.Size(810, 16)
        Me.TraceCursorStart.TabIndex = 25
        Me.TraceCursorStart.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(226, 467)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(799, 20)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Time Offset from Start of Capture"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Screen
        '
        Me.Screen.BackColor = System.Drawing.Color.Black
        Me.Screen.Location = New System.Drawing.Point(226, 45)
        Me.Screen.Name = "Screen"
        Me.Screen.Size = New System.Drawing.Size(800, 400)
        Me.Screen.TabIndex = 19
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.FFTDisplayMagnitude)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.FFTDisplayDecibel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1083, 507)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Waveform Analysis"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(355, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(324, 25)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Frequency Spectrum  Magnitude"
        '
        'FFTDisplayMagnitude
        '
        Me.FFTDisplayMagnitude.BackColor = System.Drawing.Color.Black
        Me.FFTDisplayMagnitude.Location = New System.Drawing.Point(8, 281)
        Me.FFTDisplayMagnitude.Name = "FFTDisplayMagnitude"
        Me.FFTDisplayMagnitude.Size = New System.Drawing.Size(1066, 221)
        Me.FFTDisplayMagnitude.TabIndex = 2
        Me.FFTDisplayMagnitude.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(370, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(295, 25)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Frequency Spectrum  Decibel"
        '
        'FFTDisplayDecibel
        '
        Me.FFTDisplayDecibel.BackColor = System.Drawing.Color.Black
        Me.FFTDisplayDecibel.Location = New System.Drawing.Point(6, 29)
        Me.FFTDisplayDecibel.Name = "FFTDisplayDecibel"
        Me.FFTDisplayDecibel.Size = New System.Drawing.Size(1068, 221)
        Me.FFTDisplayDecibel.TabIndex = 0
        Me.FFTDisplayDecibel.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.LaInputSettings1)
        Me.TabPage4.Controls.Add(Me.LaInputSettings2)
        Me.TabPage4.Controls.Add(Me.LaInputSettings3)
        Me.TabPage4.Controls.Add(Me.LaInputSettings4)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.LogicLevel)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.LAZoom)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.LAStartPoint)
        Me.TabPage4.Controls.Add(Me.LAScreen)
        Me.TabPage4.Controls.Add(Me.cmdFakeData)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1083, 507)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Logic Analyser"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(165, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 18)
        Me.Label30.TabIndex = 41
        Me.Label30.Text = "Volts"
        '
        'LogicLevel
        '
        Me.LogicLevel.DecimalPlaces = 1
        Me.LogicLevel.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.LogicLevel.Location = New System.Drawing.Point(120, 19)
        Me.LogicLevel.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.LogicLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.LogicLevel.Name = "LogicLevel"
        Me.LogicLevel.Size = New System.Drawing.Size(40, 20)
        Me.LogicLevel.TabIndex = 40
        Me.LogicLevel.Value = New Decimal(New Integer() {31, 0, 0, 65536})
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(9, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(109, 18)
        Me.Label29.TabIndex = 39
        Me.Label29.Text = "Logic High level :"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(1027, 38)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 17)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Zoom"
        '
        'LAZoom
        '
        Me.LAZoom.AutoSize = False
        Me.LAZoom.Location = New System.Drawing.Point(211, 39)
        Me.LAZoom.Maximum = 800
        Me.LAZoom.Minimum = 1
        Me.LAZoom.Name = "LAZoom"
        Me.LAZoom.Size = New System.Drawing.Size(810, 16)
        Me.LAZoom.TabIndex = 27
        Me.LAZoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.LAZoom.Value = 1
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1027, 458)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(45, 17)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Offset"
        '
        'LAStartPoint
        '
        Me.LAStartPoint.AutoSize = False
        Me.LAStartPoint.Location = New System.Drawing.Point(211, 461)
        Me.LAStartPoint.Maximum = 800
        Me.LAStartPoint.Name = "LAStartPoint"
        Me.LAStartPoint.Size = New System.Drawing.Size(810, 16)
        Me.LAStartPoint.TabIndex = 25
        Me.LAStartPoint.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'LAScreen
        '
        Me.LAScreen.BackColor = System.Drawing.Color.Black
        Me.LAScreen.Location = New System.Drawing.Point(217, 57)
        Me.LAScreen.Name = "LAScreen"
        Me.LAScreen.Size = New System.Drawing.Size(800, 402)
        Me.LAScreen.TabIndex = 21
        '
        'cmdFakeData
        '
        Me.cmdFakeData.Location = New System.Drawing.Point(56, 454)
        Me.cmdFakeData.Name = "cmdFakeData"
        Me.cmdFakeData.Size = New System.Drawing.Size(80, 30)
        Me.cmdFakeData.TabIndex = 46
        Me.cmdFakeData.Text = "Fake it"
        Me.cmdFakeData.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Location = New System.Drawing.Point(-1, 24)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1091, 206)
        Me.TabControl2.TabIndex = 20
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.CursorInfo1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1083, 180)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Cursor Data"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataWindow)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1083, 180)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "XML Sample Profile "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.bv)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(1083, 180)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "LA Data Decode"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'bv
        '
        Me.bv.BackColor = System.Drawing.Color.Transparent
        Me.bv.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.Inset
        Me.bv.ColumnCount = 1
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bv.ForeColor = System.Drawing.Color.Black
        Me.bv.Location = New System.Drawing.Point(186, 0)
        Me.bv.Name = "bv"
        Me.bv.RowCount = 1
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.bv.Size = New System.Drawing.Size(710, 178)
        Me.bv.TabIndex = 38
        '
        'sfdExport
        '
        Me.sfdExport.Title = "Export Data"
        '
        'ofdData
        '
        Me.ofdData.DefaultExt = "XML"
        Me.ofdData.FilterIndex = 0
        Me.ofdData.Title = "Open DSO XML Data File"
        '
        'ofdConfig
        '
        Me.ofdConfig.DefaultExt = "XML"
        Me.ofdConfig.FilterIndex = 0
        Me.ofdConfig.Title = "Load Configuration File"
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ConfigurationFilesToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1090, 24)
        Me.MenuStrip.TabIndex = 21
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(35, 20)
        Me.FileMenu.Text = "&File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(148, 6)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(148, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.ShowShortcutKeys = False
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.PrintToolStripMenuItem.Text = "Save Image"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(148, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ConfigurationFilesToolStripMenuItem
        '
        Me.ConfigurationFilesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.EditTraceParametersToolStripMenuItem})
        Me.ConfigurationFilesToolStripMenuItem.Name = "ConfigurationFilesToolStripMenuItem"
        Me.ConfigurationFilesToolStripMenuItem.Size = New System.Drawing.Size(108, 20)
        Me.ConfigurationFilesToolStripMenuItem.Text = "Configuration Files"
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(191, 22)
        Me.OpenToolStripMenuItem1.Text = "Load"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'EditTraceParametersToolStripMenuItem
        '
        Me.EditTraceParametersToolStripMenuItem.Name = "EditTraceParametersToolStripMenuItem"
        Me.EditTraceParametersToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.EditTraceParametersToolStripMenuItem.Text = "Edit Trace Parameters"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(126, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'sfdConfig
        '
        Me.sfdConfig.DefaultExt = "XML"
        Me.sfdConfig.Title = "Save Configuration File"
        '
        'sfdScreenShot
        '
        Me.sfdScreenShot.Title = "Export Data"
        '
        'CursorInfo1
        '
        Me.CursorInfo1.Location = New System.Drawing.Point(64, 2)
        Me.CursorInfo1.Name = "CursorInfo1"
        Me.CursorInfo1.Size = New System.Drawing.Size(954, 175)
        Me.CursorInfo1.TabIndex = 0
        '
        'DataWindow
        '
        Me.DataWindow.Location = New System.Drawing.Point(149, 23)
        Me.DataWindow.Name = "DataWindow"
        Me.DataWindow.Size = New System.Drawing.Size(784, 135)
        Me.DataWindow.TabIndex = 0
        '
        'VerticalLabel2
        '
        Me.VerticalLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.VerticalLabel2.Location = New System.Drawing.Point(1025, 457)
        Me.VerticalLabel2.Name = "VerticalLabel2"
        Me.VerticalLabel2.Size = New System.Drawing.Size(18, 47)
        Me.VerticalLabel2.TabIndex = 32
        Me.VerticalLabel2.Text = "V Min"
        '
        'VerticalLabel1
        '
        Me.VerticalLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.VerticalLabel1.Location = New System.Drawing.Point(1045, 455)
        Me.VerticalLabel1.Name = "VerticalLabel1"
        Me.VerticalLabel1.Size = New System.Drawing.Size(18, 50)
        Me.VerticalLabel1.TabIndex = 31
        Me.VerticalLabel1.Text = "V Max"
        '
        'yScaleKnob
        '
        Me.yScaleKnob.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.yScaleKnob.Location = New System.Drawing.Point(2, 206)
        Me.yScaleKnob.Name = "yScaleKnob"
        Me.yScaleKnob.Size = New System.Drawing.Size(142, 100)
        Me.yScaleKnob.TabIndex = 35
        Me.yScaleKnob.value = 1
        '
        'xScaleKnob
        '
        Me.xScaleKnob.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.xScaleKnob.Location = New System.Drawing.Point(2, 43)
        Me.xScaleKnob.Name = "xScaleKnob"
        Me.xScaleKnob.Size = New System.Drawing.Size(143, 100)
        Me.xScaleKnob.TabIndex = 36
        Me.xScaleKnob.value = 1
        '
        'VerticalLabel3
        '
        Me.VerticalLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.VerticalLabel3.Location = New System.Drawing.Point(187, 189)
        Me.VerticalLabel3.Name = "VerticalLabel3"
        Me.VerticalLabel3.Size = New System.Drawing.Size(18, 110)
        Me.VerticalLabel3.TabIndex = 18
        Me.VerticalLabel3.Text = "Voltage Offset"
        '
        'LaInputSettings1
        '
        Me.LaInputSettings1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LaInputSettings1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LaInputSettings1.Input = 0
        Me.LaInputSettings1.Location = New System.Drawing.Point(3, 80)
        Me.LaInputSettings1.Name = "LaInputSettings1"
        Me.LaInputSettings1.SignalType = XMLDataViewer.LAStyles.None
        Me.LaInputSettings1.Size = New System.Drawing.Size(208, 40)
        Me.LaInputSettings1.TabIndex = 42
        Me.LaInputSettings1.Yoffset = 100
        '
        'LaInputSettings2
        '
        Me.LaInputSettings2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LaInputSettings2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LaInputSettings2.Input = 1
        Me.LaInputSettings2.Location = New System.Drawing.Point(3, 180)
        Me.LaInputSettings2.Name = "LaInputSettings2"
        Me.LaInputSettings2.SignalType = XMLDataViewer.LAStyles.None
        Me.LaInputSettings2.Size = New System.Drawing.Size(208, 40)
        Me.LaInputSettings2.TabIndex = 43
        Me.LaInputSettings2.Yoffset = 200
        '
        'LaInputSettings3
        '
        Me.LaInputSettings3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LaInputSettings3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LaInputSettings3.Input = 2
        Me.LaInputSettings3.Location = New System.Drawing.Point(3, 280)
        Me.LaInputSettings3.Name = "LaInputSettings3"
        Me.LaInputSettings3.SignalType = XMLDataViewer.LAStyles.None
        Me.LaInputSettings3.Size = New System.Drawing.Size(208, 40)
        Me.LaInputSettings3.TabIndex = 44
        Me.LaInputSettings3.Yoffset = 300
        '
        'LaInputSettings4
        '
        Me.LaInputSettings4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LaInputSettings4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LaInputSettings4.Input = 3
        Me.LaInputSettings4.Location = New System.Drawing.Point(3, 380)
        Me.LaInputSettings4.Name = "LaInputSettings4"
        Me.LaInputSettings4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LaInputSettings4.SignalType = XMLDataViewer.LAStyles.None
        Me.LaInputSettings4.Size = New System.Drawing.Size(208, 40)
        Me.LaInputSettings4.TabIndex = 45
        Me.LaInputSettings4.Yoffset = 400
        '
        'ViewingWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.HotTrack
        Me.ClientSize = New System.Drawing.Size(1090, 763)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ViewingWindow"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "XML Data Viewer"
        CType(Me.StartPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Offset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.VoffsetMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoffsetMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TraceCursorEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TraceCursorStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.FFTDisplayMagnitude, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FFTDisplayDecibel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.LogicLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LAZoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LAStartPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StartPoint As System.Windows.Forms.TrackBar
    Friend WithEvents Offset As System.Windows.Forms.TrackBar
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents xScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents yScale As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTimeIndex As System.Windows.Forms.Label
    Friend WithEvents lblIndex As System.Windows.Forms.Label
    Friend WithEvents txtOffset As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents VerticalLabel3 As XMLDataViewer.VerticalLabel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents FFTDisplayDecibel As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents FFTDisplayMagnitude As System.Windows.Forms.PictureBox
    Friend WithEvents yScaleKnob As XMLDataViewer.KnobAndButs
    Friend WithEvents xScaleKnob As XMLDataViewer.KnobAndButs
    Friend WithEvents txtYScaleKnobValue As System.Windows.Forms.Label
    Friend WithEvents txtXScaleKnobValue As System.Windows.Forms.Label
    Friend WithEvents ButtonFaces As System.Windows.Forms.ImageList
    Friend WithEvents Screen As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LAZoom As System.Windows.Forms.TrackBar
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LAStartPoint As System.Windows.Forms.TrackBar
    Friend WithEvents LAScreen As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents LogicLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TraceCursorEnd As System.Windows.Forms.TrackBar
    Friend WithEvents TraceCursorStart As System.Windows.Forms.TrackBar
    Friend WithEvents cmdZeroVoltageOffset As System.Windows.Forms.Button
    Friend WithEvents VerticalLabel2 As XMLDataViewer.VerticalLabel
    Friend WithEvents VerticalLabel1 As XMLDataViewer.VerticalLabel
    Friend WithEvents VoffsetMax As System.Windows.Forms.TrackBar
    Friend WithEvents VoffsetMin As System.Windows.Forms.TrackBar
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdData As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ofdConfig As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigurationFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfdConfig As System.Windows.Forms.SaveFileDialog
    Friend WithEvents EditTraceParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents bv As System.ComponentModel.Design.ByteViewer
    Friend WithEvents sfdScreenShot As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdFakeData As System.Windows.Forms.Button
    Friend WithEvents CursorInfo1 As XMLDataViewer.CursorInfo
    Friend WithEvents DataWindow As XMLDataViewer.ProfileInfo
    Friend WithEvents LaInputSettings4 As XMLDataViewer.LAInputSettings
    Friend WithEvents LaInputSettings3 As XMLDataViewer.LAInputSettings
    Friend WithEvents LaInputSettings2 As XMLDataViewer.LAInputSettings
    Friend WithEvents LaInputSettings1 As XMLDataViewer.LAInputSettings

End Class
