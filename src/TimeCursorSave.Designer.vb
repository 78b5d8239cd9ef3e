<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeCursorSave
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeCursorSave))
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkAdjustHeader = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEndCursorFileIndex = New System.Windows.Forms.Label
        Me.txtStartCursorFileIndex = New System.Windows.Forms.Label
        Me.cmdSaveDataSample = New System.Windows.Forms.Button
        Me.cmdCopyDataSample = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.CursorCopySave = New System.Windows.Forms.SaveFileDialog
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightSeaGreen
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.chkAdjustHeader)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.txtEndCursorFileIndex)
        Me.Panel4.Controls.Add(Me.txtStartCursorFileIndex)
        Me.Panel4.Controls.Add(Me.cmdSaveDataSample)
        Me.Panel4.Controls.Add(Me.cmdCopyDataSample)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Location = New System.Drawing.Point(12, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(613, 200)
        Me.Panel4.TabIndex = 63
        '
        'chkAdjustHeader
        '
        Me.chkAdjustHeader.AutoSize = True
        Me.chkAdjustHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdjustHeader.Location = New System.Drawing.Point(151, 121)
        Me.chkAdjustHeader.Name = "chkAdjustHeader"
        Me.chkAdjustHeader.Size = New System.Drawing.Size(322, 17)
        Me.chkAdjustHeader.TabIndex = 62
        Me.chkAdjustHeader.Text = "Adjust Sample Header to Reflect New Sample Count"
        Me.chkAdjustHeader.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(168, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 18)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Start Cursor File Index :"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(168, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(147, 18)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "End Cursor File Index :"
        '
        'txtEndCursorFileIndex
        '
        Me.txtEndCursorFileIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtEndCursorFileIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEndCursorFileIndex.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndCursorFileIndex.ForeColor = System.Drawing.Color.IndianRed
        Me.txtEndCursorFileIndex.Location = New System.Drawing.Point(337, 55)
        Me.txtEndCursorFileIndex.Margin = New System.Windows.Forms.Padding(3)
        Me.txtEndCursorFileIndex.Name = "txtEndCursorFileIndex"
        Me.txtEndCursorFileIndex.Size = New System.Drawing.Size(100, 18)
        Me.txtEndCursorFileIndex.TabIndex = 60
        Me.txtEndCursorFileIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartCursorFileIndex
        '
        Me.txtStartCursorFileIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtStartCursorFileIndex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtStartCursorFileIndex.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartCursorFileIndex.ForeColor = System.Drawing.Color.IndianRed
        Me.txtStartCursorFileIndex.Location = New System.Drawing.Point(337, 36)
        Me.txtStartCursorFileIndex.Margin = New System.Windows.Forms.Padding(3)
        Me.txtStartCursorFileIndex.Name = "txtStartCursorFileIndex"
        Me.txtStartCursorFileIndex.Size = New System.Drawing.Size(100, 18)
        Me.txtStartCursorFileIndex.TabIndex = 61
        Me.txtStartCursorFileIndex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSaveDataSample
        '
        Me.cmdSaveDataSample.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveDataSample.Location = New System.Drawing.Point(251, 155)
        Me.cmdSaveDataSample.Name = "cmdSaveDataSample"
        Me.cmdSaveDataSample.Size = New System.Drawing.Size(110, 26)
        Me.cmdSaveDataSample.TabIndex = 57
        Me.cmdSaveDataSample.Text = "Save Sample"
        Me.cmdSaveDataSample.UseVisualStyleBackColor = False
        '
        'cmdCopyDataSample
        '
        Me.cmdCopyDataSample.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdCopyDataSample.Location = New System.Drawing.Point(218, 84)
        Me.cmdCopyDataSample.Name = "cmdCopyDataSample"
        Me.cmdCopyDataSample.Size = New System.Drawing.Size(176, 26)
        Me.cmdCopyDataSample.TabIndex = 56
        Me.cmdCopyDataSample.Text = "Copy Sample Between Cursors"
        Me.cmdCopyDataSample.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(177, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(259, 26)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Cursor Difference Editing"
        '
        'TimeCursorSave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumTurquoise
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(642, 224)
        Me.Controls.Add(Me.Panel4)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TimeCursorSave"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Cursor Information Export"
        Me.TopMost = True
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkAdjustHeader As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEndCursorFileIndex As System.Windows.Forms.Label
    Friend WithEvents txtStartCursorFileIndex As System.Windows.Forms.Label
    Friend WithEvents cmdSaveDataSample As System.Windows.Forms.Button
    Friend WithEvents cmdCopyDataSample As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CursorCopySave As System.Windows.Forms.SaveFileDialog
End Class
