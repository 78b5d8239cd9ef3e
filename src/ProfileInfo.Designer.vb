<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProfileInfo))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdFindMin = New System.Windows.Forms.Label()
        Me.cmdFindMax = New System.Windows.Forms.Label()
        Me.cmdTriggerFind = New System.Windows.Forms.Label()
        Me.txtFileNumber = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtAttenuation = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFirmware = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSampleDiv = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtVoltDiv = New System.Windows.Forms.Label()
        Me.txtTimeDiv = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMinVal = New System.Windows.Forms.Label()
        Me.txtMaxVal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSampleCount = New System.Windows.Forms.Label()
        Me.txtTimeRange = New System.Windows.Forms.Label()
        Me.txtTriggerIndex = New System.Windows.Forms.Label()
        Me.txtTriggerSensitivity = New System.Windows.Forms.Label()
        Me.txtTriggerLevel = New System.Windows.Forms.Label()
        Me.txtTriggerKind = New System.Windows.Forms.Label()
        Me.txtTriggerMode = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdFindMin)
        Me.Panel1.Controls.Add(Me.cmdFindMax)
        Me.Panel1.Controls.Add(Me.cmdTriggerFind)
        Me.Panel1.Controls.Add(Me.txtFileNumber)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.txtAttenuation)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtFirmware)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.txtSampleDiv)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtVoltDiv)
        Me.Panel1.Controls.Add(Me.txtTimeDiv)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtMinVal)
        Me.Panel1.Controls.Add(Me.txtMaxVal)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtSampleCount)
        Me.Panel1.Controls.Add(Me.txtTimeRange)
        Me.Panel1.Controls.Add(Me.txtTriggerIndex)
        Me.Panel1.Controls.Add(Me.txtTriggerSensitivity)
        Me.Panel1.Controls.Add(Me.txtTriggerLevel)
        Me.Panel1.Controls.Add(Me.txtTriggerKind)
        Me.Panel1.Controls.Add(Me.txtTriggerMode)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(783, 133)
        Me.Panel1.TabIndex = 3
        '
        'cmdFindMin
        '
        Me.cmdFindMin.ImageIndex = 0
        Me.cmdFindMin.ImageList = Me.ImageList1
        Me.cmdFindMin.Location = New System.Drawing.Point(753, 95)
        Me.cmdFindMin.Name = "cmdFindMin"
        Me.cmdFindMin.Size = New System.Drawing.Size(18, 18)
        Me.cmdFindMin.TabIndex = 54
        '
        'cmdFindMax
        '
        Me.cmdFindMax.ImageIndex = 0
        Me.cmdFindMax.ImageList = Me.ImageList1
        Me.cmdFindMax.Location = New System.Drawing.Point(753, 75)
        Me.cmdFindMax.Name = "cmdFindMax"
        Me.cmdFindMax.Size = New System.Drawing.Size(18, 18)
        Me.cmdFindMax.TabIndex = 53
        '
        'cmdTriggerFind
        '
        Me.cmdTriggerFind.ImageIndex = 0
        Me.cmdTriggerFind.ImageList = Me.ImageList1
        Me.cmdTriggerFind.Location = New System.Drawing.Point(248, 95)
        Me.cmdTriggerFind.Name = "cmdTriggerFind"
        Me.cmdTriggerFind.Size = New System.Drawing.Size(18, 18)
        Me.cmdTriggerFind.TabIndex = 52
        '
        'txtFileNumber
        '
        Me.txtFileNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFileNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFileNumber.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileNumber.ForeColor = System.Drawing.Color.IndianRed
        Me.txtFileNumber.Location = New System.Drawing.Point(646, 57)
        Me.txtFileNumber.Margin = New System.Windows.Forms.Padding(3)
        Me.txtFileNumber.Name = "txtFileNumber"
        Me.txtFileNumber.Size = New System.Drawing.Size(100, 18)
        Me.txtFileNumber.TabIndex = 51
        Me.txtFileNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(525, 58)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(117, 18)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "File Number :"
        '
        'txtAttenuation
        '
        Me.txtAttenuation.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtAttenuation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtAttenuation.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAttenuation.ForeColor = System.Drawing.Color.IndianRed
        Me.txtAttenuation.Location = New System.Drawing.Point(403, 76)
        Me.txtAttenuation.Margin = New System.Windows.Forms.Padding(3)
        Me.txtAttenuation.Name = "txtAttenuation"
        Me.txtAttenuation.Size = New System.Drawing.Size(100, 18)
        Me.txtAttenuation.TabIndex = 49
        Me.txtAttenuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(281, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 18)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Attenuation :"
        '
        'txtFirmware
        '
        Me.txtFirmware.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFirmware.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFirmware.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirmware.ForeColor = System.Drawing.Color.IndianRed
        Me.txtFirmware.Location = New System.Drawing.Point(403, 95)
        Me.txtFirmware.Margin = New System.Windows.Forms.Padding(3)
        Me.txtFirmware.Name = "txtFirmware"
        Me.txtFirmware.Size = New System.Drawing.Size(100, 18)
        Me.txtFirmware.TabIndex = 47
        Me.txtFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(281, 95)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(117, 18)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Firmware :"
        '
        'txtSampleDiv
        '
        Me.txtSampleDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtSampleDiv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSampleDiv.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleDiv.ForeColor = System.Drawing.Color.IndianRed
        Me.txtSampleDiv.Location = New System.Drawing.Point(403, 57)
        Me.txtSampleDiv.Margin = New System.Windows.Forms.Padding(3)
        Me.txtSampleDiv.Name = "txtSampleDiv"
        Me.txtSampleDiv.Size = New System.Drawing.Size(100, 18)
        Me.txtSampleDiv.TabIndex = 45
        Me.txtSampleDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(281, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 18)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Sample/Div :"
        '
        'txtVoltDiv
        '
        Me.txtVoltDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtVoltDiv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtVoltDiv.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVoltDiv.ForeColor = System.Drawing.Color.IndianRed
        Me.txtVoltDiv.Location = New System.Drawing.Point(403, 19)
        Me.txtVoltDiv.Margin = New System.Windows.Forms.Padding(3)
        Me.txtVoltDiv.Name = "txtVoltDiv"
        Me.txtVoltDiv.Size = New System.Drawing.Size(100, 18)
        Me.txtVoltDiv.TabIndex = 43
        Me.txtVoltDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeDiv
        '
        Me.txtTimeDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTimeDiv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTimeDiv.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeDiv.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTimeDiv.Location = New System.Drawing.Point(403, 38)
        Me.txtTimeDiv.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTimeDiv.Name = "txtTimeDiv"
        Me.txtTimeDiv.Size = New System.Drawing.Size(100, 18)
        Me.txtTimeDiv.TabIndex = 42
        Me.txtTimeDiv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(281, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 18)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Time/Div :"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(281, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 18)
        Me.Label15.TabIndex = 40
        Me.Label15.Text = "Volts/Div :"
        '
        'txtMinVal
        '
        Me.txtMinVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMinVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMinVal.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinVal.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMinVal.Location = New System.Drawing.Point(646, 96)
        Me.txtMinVal.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMinVal.Name = "txtMinVal"
        Me.txtMinVal.Size = New System.Drawing.Size(100, 18)
        Me.txtMinVal.TabIndex = 36
        Me.txtMinVal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaxVal
        '
        Me.txtMaxVal.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMaxVal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMaxVal.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxVal.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMaxVal.Location = New System.Drawing.Point(646, 76)
        Me.txtMaxVal.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMaxVal.Name = "txtMaxVal"
        Me.txtMaxVal.Size = New System.Drawing.Size(100, 18)
        Me.txtMaxVal.TabIndex = 35
        Me.txtMaxVal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(525, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(117, 18)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Min Value :"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(525, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 18)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Max Value :"
        '
        'txtSampleCount
        '
        Me.txtSampleCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtSampleCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSampleCount.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSampleCount.ForeColor = System.Drawing.Color.IndianRed
        Me.txtSampleCount.Location = New System.Drawing.Point(646, 18)
        Me.txtSampleCount.Margin = New System.Windows.Forms.Padding(3)
        Me.txtSampleCount.Name = "txtSampleCount"
        Me.txtSampleCount.Size = New System.Drawing.Size(100, 18)
        Me.txtSampleCount.TabIndex = 32
        Me.txtSampleCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeRange
        '
        Me.txtTimeRange.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTimeRange.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTimeRange.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeRange.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTimeRange.Location = New System.Drawing.Point(646, 37)
        Me.txtTimeRange.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTimeRange.Name = "txtTimeRange"
        Me.txtTimeRange.Size = New System.Drawing.Size(100, 18)
        Me.txtTimeRange.TabIndex = 31
        Me.txtTimeRange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTriggerIndex
        '
        Me.txtTriggerIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTriggerIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTriggerIndex.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerIndex.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTriggerIndex.Location = New System.Drawing.Point(142, 95)
        Me.txtTriggerIndex.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTriggerIndex.Name = "txtTriggerIndex"
        Me.txtTriggerIndex.Size = New System.Drawing.Size(100, 18)
        Me.txtTriggerIndex.TabIndex = 30
        Me.txtTriggerIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTriggerSensitivity
        '
        Me.txtTriggerSensitivity.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTriggerSensitivity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTriggerSensitivity.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerSensitivity.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTriggerSensitivity.Location = New System.Drawing.Point(142, 76)
        Me.txtTriggerSensitivity.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTriggerSensitivity.Name = "txtTriggerSensitivity"
        Me.txtTriggerSensitivity.Size = New System.Drawing.Size(100, 18)
        Me.txtTriggerSensitivity.TabIndex = 26
        Me.txtTriggerSensitivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTriggerLevel
        '
        Me.txtTriggerLevel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTriggerLevel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTriggerLevel.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerLevel.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTriggerLevel.Location = New System.Drawing.Point(142, 57)
        Me.txtTriggerLevel.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTriggerLevel.Name = "txtTriggerLevel"
        Me.txtTriggerLevel.Size = New System.Drawing.Size(100, 18)
        Me.txtTriggerLevel.TabIndex = 24
        Me.txtTriggerLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTriggerKind
        '
        Me.txtTriggerKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTriggerKind.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTriggerKind.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerKind.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTriggerKind.Location = New System.Drawing.Point(142, 38)
        Me.txtTriggerKind.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTriggerKind.Name = "txtTriggerKind"
        Me.txtTriggerKind.Size = New System.Drawing.Size(100, 18)
        Me.txtTriggerKind.TabIndex = 23
        Me.txtTriggerKind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTriggerMode
        '
        Me.txtTriggerMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTriggerMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTriggerMode.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTriggerMode.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTriggerMode.Location = New System.Drawing.Point(142, 19)
        Me.txtTriggerMode.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTriggerMode.Name = "txtTriggerMode"
        Me.txtTriggerMode.Size = New System.Drawing.Size(100, 18)
        Me.txtTriggerMode.TabIndex = 22
        Me.txtTriggerMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(525, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 18)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Time Range :"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(21, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(117, 18)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Trigger Index :"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(525, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 18)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Sample Count :"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Trigger Sensitivity :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(21, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Trigger Level :"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Trigger Kind :"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Trigger Mode :"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "spy.png")
        '
        'ProfileInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ProfileInfo"
        Me.Size = New System.Drawing.Size(784, 134)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdFindMin As System.Windows.Forms.Label
    Friend WithEvents cmdFindMax As System.Windows.Forms.Label
    Friend WithEvents cmdTriggerFind As System.Windows.Forms.Label
    Friend WithEvents txtFileNumber As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtAttenuation As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFirmware As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSampleDiv As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtVoltDiv As System.Windows.Forms.Label
    Friend WithEvents txtTimeDiv As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMinVal As System.Windows.Forms.Label
    Friend WithEvents txtMaxVal As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSampleCount As System.Windows.Forms.Label
    Friend WithEvents txtTimeRange As System.Windows.Forms.Label
    Friend WithEvents txtTriggerIndex As System.Windows.Forms.Label
    Friend WithEvents txtTriggerSensitivity As System.Windows.Forms.Label
    Friend WithEvents txtTriggerLevel As System.Windows.Forms.Label
    Friend WithEvents txtTriggerKind As System.Windows.Forms.Label
    Friend WithEvents txtTriggerMode As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
