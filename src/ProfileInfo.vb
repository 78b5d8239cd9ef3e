''' <summary>
''' Shows one capture's profile settings and its extreme values in the form's text fields, and turns
''' presses on three find buttons into ZoomTo requests for whatever code handles that event. A
''' caller hands a SampleLoader.CapturedData to DisplayProfileData whenever a capture should be
''' shown, and nothing from it is kept after the call. Each find button has a Click handler and a
''' DoubleClick handler that raise ZoomTo with that button's fixed target. Listeners must tell a
''' single click from a double click by ClickCount alone.
''' </summary>
Public Class ProfileInfo
    ''' <summary>
    ''' Names the spot a find button asks to zoom to: the trigger, the minimum value or the maximum
    ''' value.
    ''' </summary>
    Public Enum ZoomTargets
        Trigger
        MinVal
        Maxval
    End Enum
    ''' <summary>
    ''' ClickCount is 1 for a click and 2 for a double click; a double click raises both, first 1
    ''' then 2, since the label fires Click before DoubleClick.
    ''' </summary>
    Public Event ZoomTo(ByVal Target As ZoomTargets, ByVal ClickCount As Integer)
    ''' <summary>
    ''' Any exception ends up in a message box; labels set before it show the new capture, later
    ''' ones keep the previous capture's text.
    ''' </summary>
    Public Sub DisplayProfileData(ByVal moCapturedData As SampleLoader.CapturedData)
        Try
            ' Settings that carry a Formatted member are shown through it, while firmware and the
            ' plain counts further down go through ToString instead.
            Me.txtTriggerMode.Text = moCapturedData.ProfileInfo.triggerMode.Formatted
            Me.txtTriggerKind.Text = moCapturedData.ProfileInfo.triggerKind.Formatted
            Me.txtTriggerLevel.Text = moCapturedData.ProfileInfo.triggerLevel.Formatted
            Me.txtTriggerSensitivity.Text = moCapturedData.ProfileInfo.triggerSensitivity.Formatted
            Me.txtAttenuation.Text = moCapturedData.ProfileInfo.attenuation.Formatted
            Me.txtVoltDiv.Text = moCapturedData.ProfileInfo.voltageDiv.Formatted
            Me.txtTimeDiv.Text = moCapturedData.ProfileInfo.timeDiv.Formatted
            ' With no sampleDiv, txtSampleDiv is left empty.
            If Not moCapturedData.ProfileInfo.sampleDiv Is Nothing Then
                Me.txtSampleDiv.Text = moCapturedData.ProfileInfo.sampleDiv.Formatted
            Else
                Me.txtSampleDiv.Text = ""
            End If
            Me.txtFirmware.Text = moCapturedData.ProfileInfo.firmware.ToString
            Me.txtFileNumber.Text = moCapturedData.ProfileInfo.fileNumber.ToString
            Me.txtTriggerIndex.Text = moCapturedData.ProfileInfo.triggerIndex.ToString
            Me.txtSampleCount.Text = moCapturedData.ProfileInfo.sampleCount.ToString
            Me.txtTimeRange.Text = moCapturedData.ProfileInfo.timeRange.ToString
            ' The extremes come from the capture itself rather than from its ProfileInfo.
            Me.txtMaxVal.Text = moCapturedData.MaxValue.ToString
            Me.txtMinVal.Text = moCapturedData.MinValue.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmdTriggerFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTriggerFind.Click
        ' All six handlers follow this pattern: the button fixes the target, Click sends count 1
        ' and DoubleClick sends 2.
        RaiseEvent ZoomTo(ZoomTargets.Trigger, 1)
    End Sub
    Private Sub cmdTriggerFind_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTriggerFind.DoubleClick
        RaiseEvent ZoomTo(ZoomTargets.Trigger, 2)
    End Sub
    Private Sub cmdFindMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindMin.Click
        RaiseEvent ZoomTo(ZoomTargets.MinVal, 1)
    End Sub
    Private Sub cmdFindMin_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFindMin.DoubleClick
        RaiseEvent ZoomTo(ZoomTargets.MinVal, 2)
    End Sub
    Private Sub cmdFindMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindMax.Click
        RaiseEvent ZoomTo(ZoomTargets.Maxval, 1)
    End Sub
    Private Sub cmdFindMax_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFindMax.DoubleClick
        RaiseEvent ZoomTo(ZoomTargets.Maxval, 2)
    End Sub
End Class
