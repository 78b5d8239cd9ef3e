<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraceConfig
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
        Me.lblTraceName = New System.Windows.Forms.Label()
        Me.chkDrawTrace = New System.Windows.Forms.CheckBox()
        Me.chkDrawLA = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblScopeColour = New System.Windows.Forms.Label()
        Me.lblLAColour = New System.Windows.Forms.Label()
        Me.lblAnalysisColour = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTraceName
        '
        Me.lblTraceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTraceName.Location = New System.Drawing.Point(8, 8)
        Me.lblTraceName.Name = "lblTraceName"
        Me.lblTraceName.Size = New System.Drawing.Size(200, 20)
        Me.lblTraceName.TabIndex = 0
        '
        'chkDrawTrace
        '
        Me.chkDrawTrace.Location = New System.Drawing.Point(20, 40)
        Me.chkDrawTrace.Name = "chkDrawTrace"
        Me.chkDrawTrace.Size = New System.Drawing.Size(200, 20)
        Me.chkDrawTrace.TabIndex = 1
        Me.chkDrawTrace.Text = "Show trace"
        '
        'chkDrawLA
        '
        Me.chkDrawLA.Location = New System.Drawing.Point(20, 70)
        Me.chkDrawLA.Name = "chkDrawLA"
        Me.chkDrawLA.Size = New System.Drawing.Size(200, 20)
        Me.chkDrawLA.TabIndex = 2
        Me.chkDrawLA.Text = "Show in logic analyser"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(250, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Scope colour :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(250, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Logic analyser colour :"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(250, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Analysis colour :"
        '
        'lblScopeColour
        '
        Me.lblScopeColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblScopeColour.Location = New System.Drawing.Point(380, 10)
        Me.lblScopeColour.Name = "lblScopeColour"
        Me.lblScopeColour.Size = New System.Drawing.Size(60, 22)
        Me.lblScopeColour.TabIndex = 6
        '
        'lblLAColour
        '
        Me.lblLAColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLAColour.Location = New System.Drawing.Point(380, 42)
        Me.lblLAColour.Name = "lblLAColour"
        Me.lblLAColour.Size = New System.Drawing.Size(60, 22)
        Me.lblLAColour.TabIndex = 7
        '
        'lblAnalysisColour
        '
        Me.lblAnalysisColour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAnalysisColour.Location = New System.Drawing.Point(380, 74)
        Me.lblAnalysisColour.Name = "lblAnalysisColour"
        Me.lblAnalysisColour.Size = New System.Drawing.Size(60, 22)
        Me.lblAnalysisColour.TabIndex = 8
        '
        'TraceConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblTraceName)
        Me.Controls.Add(Me.chkDrawTrace)
        Me.Controls.Add(Me.chkDrawLA)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblScopeColour)
        Me.Controls.Add(Me.lblLAColour)
        Me.Controls.Add(Me.lblAnalysisColour)
        Me.Name = "TraceConfig"
        Me.Size = New System.Drawing.Size(455, 110)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTraceName As System.Windows.Forms.Label
    Friend WithEvents chkDrawTrace As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawLA As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblScopeColour As System.Windows.Forms.Label
    Friend WithEvents lblLAColour As System.Windows.Forms.Label
    Friend WithEvents lblAnalysisColour As System.Windows.Forms.Label

End Class
