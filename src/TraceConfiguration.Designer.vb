<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraceConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TraceConfiguration))
        Me.TraceConfig4 = New XMLDataViewer.TraceConfig
        Me.TraceConfig3 = New XMLDataViewer.TraceConfig
        Me.TraceConfig2 = New XMLDataViewer.TraceConfig
        Me.TraceConfig1 = New XMLDataViewer.TraceConfig
        Me.SuspendLayout()
        '
        'TraceConfig4
        '
        Me.TraceConfig4.AnalysisColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig4.DrawTrace = True
        Me.TraceConfig4.LAColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig4.Location = New System.Drawing.Point(12, 402)
        Me.TraceConfig4.Name = "TraceConfig4"
        Me.TraceConfig4.ScopeColour = System.Drawing.Color.Lime
        Me.TraceConfig4.Size = New System.Drawing.Size(455, 110)
        Me.TraceConfig4.TabIndex = 7
        Me.TraceConfig4.TraceName = "Input 4 :"
        '
        'TraceConfig3
        '
        Me.TraceConfig3.AnalysisColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig3.DrawTrace = True
        Me.TraceConfig3.LAColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig3.Location = New System.Drawing.Point(12, 272)
        Me.TraceConfig3.Name = "TraceConfig3"
        Me.TraceConfig3.ScopeColour = System.Drawing.Color.Lime
        Me.TraceConfig3.Size = New System.Drawing.Size(455, 110)
        Me.TraceConfig3.TabIndex = 6
        Me.TraceConfig3.TraceName = "Input 3 :"
        '
        'TraceConfig2
        '
        Me.TraceConfig2.AnalysisColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig2.DrawTrace = True
        Me.TraceConfig2.LAColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig2.Location = New System.Drawing.Point(12, 142)
        Me.TraceConfig2.Name = "TraceConfig2"
        Me.TraceConfig2.ScopeColour = System.Drawing.Color.Lime
        Me.TraceConfig2.Size = New System.Drawing.Size(455, 110)
        Me.TraceConfig2.TabIndex = 5
        Me.TraceConfig2.TraceName = "Input 2 :"
        '
        'TraceConfig1
        '
        Me.TraceConfig1.AnalysisColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig1.DrawTrace = True
        Me.TraceConfig1.LAColour = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TraceConfig1.Location = New System.Drawing.Point(12, 12)
        Me.TraceConfig1.Name = "TraceConfig1"
        Me.TraceConfig1.ScopeColour = System.Drawing.Color.Lime
        Me.TraceConfig1.Size = New System.Drawing.Size(455, 110)
        Me.TraceConfig1.TabIndex = 4
        Me.TraceConfig1.TraceName = "Input 1 :"
        '
        'TraceConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MediumTurquoise
        Me.ClientSize = New System.Drawing.Size(476, 526)
        Me.Controls.Add(Me.TraceConfig4)
        Me.Controls.Add(Me.TraceConfig3)
        Me.Controls.Add(Me.TraceConfig2)
        Me.Controls.Add(Me.TraceConfig1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "TraceConfiguration"
        Me.Text = "Trace Configuration"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TraceConfig4 As XMLDataViewer.TraceConfig
    Friend WithEvents TraceConfig3 As XMLDataViewer.TraceConfig
    Friend WithEvents TraceConfig2 As XMLDataViewer.TraceConfig
    Friend WithEvents TraceConfig1 As XMLDataViewer.TraceConfig
End Class
