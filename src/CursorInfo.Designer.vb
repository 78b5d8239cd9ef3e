<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CursorInfo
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
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtFrequency = New System.Windows.Forms.Label
        Me.txtTimeDifference = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEndValue = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEndTriggerOffset = New System.Windows.Forms.Label
        Me.txtEndSampleOffset = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStartValue = New System.Windows.Forms.Label
        Me.StartLabel = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtStartTriggerOffset = New System.Windows.Forms.Label
        Me.txtStartSampleOffset = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdSaveCursors = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMinValue = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMinTriggerOffset = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtMaxValue = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtMaxTriggerOffset = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(133, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 18)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "Time Difference :"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(133, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 18)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "Frequence :"
        '
        'txtFrequency
        '
        Me.txtFrequency.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtFrequency.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtFrequency.CausesValidation = False
        Me.txtFrequency.Cursor = System.Windows.Forms.Cursors.No
        Me.txtFrequency.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrequency.ForeColor = System.Drawing.Color.IndianRed
        Me.txtFrequency.Location = New System.Drawing.Point(229, 146)
        Me.txtFrequency.Margin = New System.Windows.Forms.Padding(3)
        Me.txtFrequency.Name = "txtFrequency"
        Me.txtFrequency.Size = New System.Drawing.Size(126, 18)
        Me.txtFrequency.TabIndex = 52
        Me.txtFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTimeDifference
        '
        Me.txtTimeDifference.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtTimeDifference.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTimeDifference.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeDifference.ForeColor = System.Drawing.Color.IndianRed
        Me.txtTimeDifference.Location = New System.Drawing.Point(255, 127)
        Me.txtTimeDifference.Margin = New System.Windows.Forms.Padding(3)
        Me.txtTimeDifference.Name = "txtTimeDifference"
        Me.txtTimeDifference.Size = New System.Drawing.Size(100, 18)
        Me.txtTimeDifference.TabIndex = 53
        Me.txtTimeDifference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(241, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 18)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Value :"
        '
        'txtEndValue
        '
        Me.txtEndValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtEndValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEndValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtEndValue.Location = New System.Drawing.Point(363, 97)
        Me.txtEndValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtEndValue.Name = "txtEndValue"
        Me.txtEndValue.Size = New System.Drawing.Size(100, 18)
        Me.txtEndValue.TabIndex = 56
        Me.txtEndValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(241, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 18)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Sample Offset :"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(241, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 18)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Trigger Offset :"
        '
        'txtEndTriggerOffset
        '
        Me.txtEndTriggerOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtEndTriggerOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEndTriggerOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndTriggerOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtEndTriggerOffset.Location = New System.Drawing.Point(363, 78)
        Me.txtEndTriggerOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtEndTriggerOffset.Name = "txtEndTriggerOffset"
        Me.txtEndTriggerOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtEndTriggerOffset.TabIndex = 52
        Me.txtEndTriggerOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEndSampleOffset
        '
        Me.txtEndSampleOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtEndSampleOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEndSampleOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndSampleOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtEndSampleOffset.Location = New System.Drawing.Point(363, 59)
        Me.txtEndSampleOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtEndSampleOffset.Name = "txtEndSampleOffset"
        Me.txtEndSampleOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtEndSampleOffset.TabIndex = 53
        Me.txtEndSampleOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 18)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Value :"
        '
        'txtStartValue
        '
        Me.txtStartValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStartValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtStartValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtStartValue.Location = New System.Drawing.Point(128, 97)
        Me.txtStartValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtStartValue.Name = "txtStartValue"
        Me.txtStartValue.Size = New System.Drawing.Size(100, 18)
        Me.txtStartValue.TabIndex = 56
        Me.txtStartValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StartLabel
        '
        Me.StartLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartLabel.ForeColor = System.Drawing.Color.Maroon
        Me.StartLabel.Location = New System.Drawing.Point(167, 3)
        Me.StartLabel.Name = "StartLabel"
        Me.StartLabel.Size = New System.Drawing.Size(140, 26)
        Me.StartLabel.TabIndex = 54
        Me.StartLabel.Text = "Time Cursors"
        Me.StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 59)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 18)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Sample Offset :"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 18)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Trigger Offset :"
        '
        'txtStartTriggerOffset
        '
        Me.txtStartTriggerOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStartTriggerOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtStartTriggerOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTriggerOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtStartTriggerOffset.Location = New System.Drawing.Point(128, 78)
        Me.txtStartTriggerOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtStartTriggerOffset.Name = "txtStartTriggerOffset"
        Me.txtStartTriggerOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtStartTriggerOffset.TabIndex = 52
        Me.txtStartTriggerOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartSampleOffset
        '
        Me.txtStartSampleOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStartSampleOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtStartSampleOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartSampleOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtStartSampleOffset.Location = New System.Drawing.Point(128, 59)
        Me.txtStartSampleOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtStartSampleOffset.Name = "txtStartSampleOffset"
        Me.txtStartSampleOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtStartSampleOffset.TabIndex = 53
        Me.txtStartSampleOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Cornsilk
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtStartSampleOffset)
        Me.Panel1.Controls.Add(Me.StartLabel)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtStartTriggerOffset)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtEndSampleOffset)
        Me.Panel1.Controls.Add(Me.txtFrequency)
        Me.Panel1.Controls.Add(Me.txtEndTriggerOffset)
        Me.Panel1.Controls.Add(Me.txtEndValue)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtTimeDifference)
        Me.Panel1.Controls.Add(Me.txtStartValue)
        Me.Panel1.Location = New System.Drawing.Point(2, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(476, 175)
        Me.Panel1.TabIndex = 68
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(240, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 26)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "End Point"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 26)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Start Point"
        '
        'cmdSaveCursors
        '
        Me.cmdSaveCursors.Location = New System.Drawing.Point(654, 134)
        Me.cmdSaveCursors.Name = "cmdSaveCursors"
        Me.cmdSaveCursors.Size = New System.Drawing.Size(161, 23)
        Me.cmdSaveCursors.TabIndex = 69
        Me.cmdSaveCursors.Text = "Save Time Cursor Content"
        Me.cmdSaveCursors.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(236, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 18)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Value :"
        '
        'txtMinValue
        '
        Me.txtMinValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMinValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMinValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMinValue.Location = New System.Drawing.Point(358, 78)
        Me.txtMinValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMinValue.Name = "txtMinValue"
        Me.txtMinValue.Size = New System.Drawing.Size(100, 18)
        Me.txtMinValue.TabIndex = 56
        Me.txtMinValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(236, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 18)
        Me.Label11.TabIndex = 51
        Me.Label11.Text = "Trigger Offset :"
        '
        'txtMinTriggerOffset
        '
        Me.txtMinTriggerOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMinTriggerOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMinTriggerOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinTriggerOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMinTriggerOffset.Location = New System.Drawing.Point(358, 59)
        Me.txtMinTriggerOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMinTriggerOffset.Name = "txtMinTriggerOffset"
        Me.txtMinTriggerOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtMinTriggerOffset.TabIndex = 52
        Me.txtMinTriggerOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 18)
        Me.Label12.TabIndex = 55
        Me.Label12.Text = "Value :"
        '
        'txtMaxValue
        '
        Me.txtMaxValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMaxValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMaxValue.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxValue.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMaxValue.Location = New System.Drawing.Point(126, 78)
        Me.txtMaxValue.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMaxValue.Name = "txtMaxValue"
        Me.txtMaxValue.Size = New System.Drawing.Size(100, 18)
        Me.txtMaxValue.TabIndex = 56
        Me.txtMaxValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(4, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(117, 18)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "Trigger Offset :"
        '
        'txtMaxTriggerOffset
        '
        Me.txtMaxTriggerOffset.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtMaxTriggerOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMaxTriggerOffset.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxTriggerOffset.ForeColor = System.Drawing.Color.IndianRed
        Me.txtMaxTriggerOffset.Location = New System.Drawing.Point(126, 59)
        Me.txtMaxTriggerOffset.Margin = New System.Windows.Forms.Padding(3)
        Me.txtMaxTriggerOffset.Name = "txtMaxTriggerOffset"
        Me.txtMaxTriggerOffset.Size = New System.Drawing.Size(100, 18)
        Me.txtMaxTriggerOffset.TabIndex = 52
        Me.txtMaxTriggerOffset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Cornsilk
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.txtMinValue)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.txtMaxValue)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.txtMinTriggerOffset)
        Me.Panel4.Controls.Add(Me.txtMaxTriggerOffset)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Location = New System.Drawing.Point(482, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(470, 107)
        Me.Panel4.TabIndex = 72
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Location = New System.Drawing.Point(153, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(162, 26)
        Me.Label17.TabIndex = 73
        Me.Label17.Text = "Voltage Cursors"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(235, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 26)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Low Value"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(3, 33)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 26)
        Me.Label19.TabIndex = 59
        Me.Label19.Text = "High Value"
        '
        'CursorInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.cmdSaveCursors)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "CursorInfo"
        Me.Size = New System.Drawing.Size(955, 177)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtFrequency As System.Windows.Forms.Label
    Friend WithEvents txtTimeDifference As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEndValue As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEndTriggerOffset As System.Windows.Forms.Label
    Friend WithEvents txtEndSampleOffset As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtStartValue As System.Windows.Forms.Label
    Friend WithEvents StartLabel As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtStartTriggerOffset As System.Windows.Forms.Label
    Friend WithEvents txtStartSampleOffset As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveCursors As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMinValue As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMinTriggerOffset As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMaxValue As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMaxTriggerOffset As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label

End Class
