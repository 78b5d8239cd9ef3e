''' <summary>
''' The settings of one input: whether its trace is drawn in the scope view and in the logic
''' analyser, and its scope, logic-analyser and analysis colours, each picked by clicking its
''' swatch.
''' </summary>
Public Class TraceConfig

    ''' <summary>
    ''' TraceName keeps no copy of its own: it reads and writes the label's text, so the name shown
    ''' and the property always agree.
    ''' </summary>
    Public Property TraceName() As String
        Get
            Return lblTraceName.Text
        End Get
        Set(ByVal value As String)
            lblTraceName.Text = value
        End Set
    End Property

    ''' <summary>
    ''' DrawTrace and DrawLA are the checkboxes' states, so setting them changes the tick shown and
    ''' reading returns the user's last click.
    ''' </summary>
    Public Property DrawTrace() As Boolean
        Get
            Return chkDrawTrace.Checked
        End Get
        Set(ByVal value As Boolean)
            chkDrawTrace.Checked = value
        End Set
    End Property

    Public Property DrawLA() As Boolean
        Get
            Return chkDrawLA.Checked
        End Get
        Set(ByVal value As Boolean)
            chkDrawLA.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Each colour lives in a swatch label's BackColor, so a colour picked in Swatch_Click is what
    ''' the getter returns next.
    ''' </summary>
    Public Property ScopeColour() As Color
        Get
            Return lblScopeColour.BackColor
        End Get
        Set(ByVal value As Color)
            lblScopeColour.BackColor = value
        End Set
    End Property

    Public Property LAColour() As Color
        Get
            Return lblLAColour.BackColor
        End Get
        Set(ByVal value As Color)
            lblLAColour.BackColor = value
        End Set
    End Property

    Public Property AnalysisColour() As Color
        Get
            Return lblAnalysisColour.BackColor
        End Get
        Set(ByVal value As Color)
            lblAnalysisColour.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' One handler serves all three swatches, with sender giving the clicked label. The dialog
    ''' opens on its current colour, and cancelling leaves it unchanged.
    ''' </summary>
    Private Sub Swatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblScopeColour.Click, lblLAColour.Click, lblAnalysisColour.Click
        Dim swatch As Label = CType(sender, Label)
        Using dlgColour As New ColorDialog
            dlgColour.Color = swatch.BackColor
            If dlgColour.ShowDialog() = DialogResult.OK Then swatch.BackColor = dlgColour.Color
        End Using
    End Sub
End Class
