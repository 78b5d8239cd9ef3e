Imports System.IO
Imports XMLDataViewer.SampleLoader

''' <summary>
''' Lets the user copy the samples of trace 0 between two cursor indices and save them, optionally
''' with a header matching the new count.
''' </summary>
Public Class TimeCursorSave

#Region "Variables"
    '//both current data points are set to 0 to indicate that they have not yet been updated
    Private mSampleData As New SampleData
    Private mEditCapturedData As New CapturedData

    Private mintSampleStartIndex As Integer = 0
    Private mintSampleEndIndex As Integer = 0
    Private moCapturedata As CapturedData
    Private Structure SampleData
        Dim ValidData As Boolean
        Dim Points As List(Of DataPoint)
    End Structure
#End Region


#Region "Form Handlers"
    Public Sub UpdateValues(ByVal oCapturedata As CapturedData, ByVal CursorSampleOffsetDifference As Double, ByVal intSampleStartIndex As Integer, ByVal intSampleEndIndex As Integer)
        moCapturedata = oCapturedata

        '//clear the sample
        mSampleData.Points = New Generic.List(Of SampleLoader.DataPoint)

        mintSampleStartIndex = intSampleStartIndex
        mintSampleEndIndex = intSampleEndIndex

        txtStartCursorFileIndex.Text = intSampleStartIndex.ToString
        txtEndCursorFileIndex.Text = intSampleEndIndex.ToString

        ' A new cursor range invalidates any earlier copy, so Save stays disabled until Copy is
        ' pressed again.
        mSampleData.ValidData = False
        cmdSaveDataSample.Enabled = False

    End Sub


    Private Sub cmdSaveDataSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveDataSample.Click
        If mSampleData.ValidData Then
            '//get new copy so that the save file will not affect the viewer
            Using oLoader As New SampleLoader
                ' Only trace 0 is rebuilt below; other traces keep what the file holds.
                mEditCapturedData = oLoader.LoadXMLFile(moCapturedata.ProfileInfo.Filename)
            End Using

            Dim SampleTimeDifference As Double

            '//check if we have to adjust the trace header to allow it to be used
            '//in the real world
            If chkAdjustHeader.Checked Then

                '//change the sample header to reflect the new sample data
                SampleTimeDifference = mEditCapturedData.ProfileInfo.timeRange / mEditCapturedData.ProfileInfo.sampleCount

                ' The per-sample time must be taken before sampleCount is overwritten.
                mEditCapturedData.ProfileInfo.sampleCount = mSampleData.Points.Count
                ' Keeps the sample spacing: a range of 100 over 1000 samples gives 0.1 each, so
                ' 250 copied points give a range of 25.
                mEditCapturedData.ProfileInfo.timeRange = mEditCapturedData.ProfileInfo.sampleCount * SampleTimeDifference

                '//reset trigger index; it stays -1 unless the copy holds the original trigger
                mEditCapturedData.ProfileInfo.triggerIndex = -1

            End If

            '//clear the sample
            Dim oPoints As Points = mEditCapturedData.Traces.Item(0)
            oPoints.Value.Clear()

            '//recreate it using the selected data points
            Dim intCount As Integer = 0
            For Each oDataPoint As DataPoint In mSampleData.Points
                If chkAdjustHeader.Checked Then
                    '//if we are de-editing then 
                    '//check if the index was the original trigger index
                    '//if so then we have to reset the trigger index to the 
                    '//revised index within the trace
                    If oDataPoint.Seq = moCapturedata.ProfileInfo.triggerIndex Then
                        mEditCapturedData.ProfileInfo.triggerIndex = intCount
                    End If

                    ' Sequence numbers restart at 0 in the order the points are saved.
                    oDataPoint.Seq = intCount
                End If

                oPoints.Value.Add(oDataPoint)

                intCount = intCount + 1
            Next


            CursorCopySave.DefaultExt = "*.XML"
            ' The order of these entries sets FilterIndex, which Save uses to pick the export
            ' format.
            CursorCopySave.Filter = "DSO Nano XML (*.XML)|*.XML|Excel (*.xsl)|*.xsl|Comma Separated Values (*.csv)|*.CSV|TAB Separated Values (*.TSV)|*.TSV|MatLab (*.m)|*.m|Gnuplot (*.plt)|*.plt"

            Dim fi As New FileInfo(mEditCapturedData.ProfileInfo.Filename)

            CursorCopySave.InitialDirectory = fi.Directory.FullName
            ' Suggests the source name with "_Sample" in the same folder.
            CursorCopySave.FileName = Path.GetFileNameWithoutExtension(mEditCapturedData.ProfileInfo.Filename) & "_Sample"
            CursorCopySave.ShowDialog()
        Else
            MsgBox("You have not loaded a file into the system yet")
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the user confirms a file name; cancelling writes nothing.
    ''' </summary>
    Private Sub CursorCopySave_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CursorCopySave.FileOk
        Using oSave As New FileConversions(mEditCapturedData)
            Dim oResults As FileConversions.SaveResults
            oResults = oSave.Save(CursorCopySave.FileName, CursorCopySave.FilterIndex)
            If oResults.Status Then
                MsgBox("File Saved", MsgBoxStyle.OkOnly, "System Message")
            Else
                MsgBox("File Saved Error - " & oResults.ErrorMessage, MsgBoxStyle.OkOnly, "System Message")
            End If
        End Using
    End Sub

    Private Sub cmdCopyDataSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyDataSample.Click
        mSampleData.Points.Clear()
        ' Both cursor indices are inclusive, so start 10 and end 19 copy 10 points.
        For X As Integer = mintSampleStartIndex To mintSampleEndIndex
            mSampleData.Points.Add(moCapturedata.Traces(0).Value(X))
        Next
        mSampleData.ValidData = True
        cmdSaveDataSample.Enabled = True
    End Sub
#End Region

End Class
