<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KnobAndButs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KnobAndButs))
        Me.cmdUp = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdDown = New System.Windows.Forms.Label()
        Me.Knob = New XMLDataViewer.RotaryKnob()
        Me.SuspendLayout()
        '
        'cmdUp
        '
        Me.cmdUp.ImageIndex = 1
        Me.cmdUp.ImageList = Me.ImageList1
        Me.cmdUp.Location = New System.Drawing.Point(118, 0)
        Me.cmdUp.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(20, 20)
        Me.cmdUp.TabIndex = 1
        Me.cmdUp.Text = "Label1"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Down")
        Me.ImageList1.Images.SetKeyName(1, "Up")
        '
        'cmdDown
        '
        Me.cmdDown.ImageIndex = 0
        Me.cmdDown.ImageList = Me.ImageList1
        Me.cmdDown.Location = New System.Drawing.Point(118, 80)
        Me.cmdDown.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(20, 20)
        Me.cmdDown.TabIndex = 2
        Me.cmdDown.Text = "Label2"
        '
        'Knob
        '
        Me.Knob.BackColor = System.Drawing.Color.Transparent
        Me.Knob.cur_ang = 30
        Me.Knob.haslimits = True
        Me.Knob.Location = New System.Drawing.Point(17, 0)
        Me.Knob.Margin = New System.Windows.Forms.Padding(0)
        Me.Knob.max_ang = 300
        Me.Knob.min_ang = 30
        Me.Knob.Name = "Knob"
        Me.Knob.Size = New System.Drawing.Size(100, 100)
        Me.Knob.TabIndex = 31
        Me.Knob.value = 1
        '
        'KnobAndButs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.Controls.Add(Me.Knob)
        Me.Controls.Add(Me.cmdDown)
        Me.Controls.Add(Me.cmdUp)
        Me.Name = "KnobAndButs"
        Me.Size = New System.Drawing.Size(138, 100)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUp As System.Windows.Forms.Label
    Friend WithEvents cmdDown As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Knob As XMLDataViewer.RotaryKnob

End Class
