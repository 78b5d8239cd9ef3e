Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports XMLDataViewer.SampleLoader

''' <summary>
''' Exports a capture: its profile and every sample of its first trace, each sample as sequence,
''' time (sequence times timeRange / sampleCount) and value. Save takes the 1-based filter index of
''' the export dialogs: 1 XML, 2 Excel, 3 CSV, 4 TSV, 5 MatLab, 6 Gnuplot.
''' </summary>
Public Class FileConversions
    Implements IDisposable

    Public Structure SaveResults
        Dim Status As Boolean
        Dim ErrorMessage As String
    End Structure

    Private Const SpreadsheetNamespace As String = "urn:schemas-microsoft-com:office:spreadsheet"
    Private moCapturedData As CapturedData

    Public Sub New(ByVal oCapturedData As CapturedData)
        moCapturedData = oCapturedData
    End Sub

    ''' <summary>
    ''' Any failure, such as a folder that does not exist, gives Status False with the reason.
    ''' </summary>
    Public Function Save(ByVal strFilename As String, ByVal intFilterIndex As Integer) As SaveResults
        Dim results As New SaveResults
        Try
            Select Case intFilterIndex
                Case 1
                    SaveXML(strFilename)
                Case 2
                    SaveSpreadsheet(strFilename)
                Case 3
                    SaveText(strFilename, "", ",", Environment.NewLine & "Sequence,Time,Value", "")
                Case 4
                    SaveText(strFilename, "", vbTab, Environment.NewLine & "Sequence" & vbTab & "Time" & vbTab & "Value", "")
                Case 5
                    SaveText(strFilename, "% ", " ", "data = [", "];" & Environment.NewLine & _
                             "Sequence = data(:, 1);" & Environment.NewLine & "Time = data(:, 2);" & Environment.NewLine & "Value = data(:, 3);" & Environment.NewLine & _
                             "plot(Time, Value);" & Environment.NewLine & "xlabel('Time (s)');" & Environment.NewLine & "ylabel('Value');" & Environment.NewLine)
                Case 6
                    SaveText(strFilename, "# ", " ", "set xlabel ""Time (s)""" & Environment.NewLine & "set ylabel ""Value""" & Environment.NewLine & _
                             "plot '-' using 2:3 with lines title ""Value""", "e" & Environment.NewLine)
            End Select
            results.Status = True
        Catch ex As Exception
            results.ErrorMessage = ex.Message
        End Try
        Return results
    End Function

    ''' <summary>
    ''' The profile settings in the order and text form that SampleLoader.LoadXMLFile reads;
    ''' sampleDiv only when the capture has one.
    ''' </summary>
    Private Function ProfileSettings() As List(Of KeyValuePair(Of String, String))
        Dim settings As New List(Of KeyValuePair(Of String, String))
        With moCapturedData.ProfileInfo
            settings.Add(New KeyValuePair(Of String, String)("triggerMode", .triggerMode.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("triggerKind", .triggerKind.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("triggerLevel", .triggerLevel.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("triggerSensitivity", .triggerSensitivity.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("attenuation", .AttenuationString))
            settings.Add(New KeyValuePair(Of String, String)("voltageDiv", .voltageDiv.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("timeDiv", .timeDiv.Formatted))
            If .sampleDiv IsNot Nothing Then settings.Add(New KeyValuePair(Of String, String)("sampleDiv", .sampleDiv.Formatted))
            settings.Add(New KeyValuePair(Of String, String)("firmware", .firmware))
            settings.Add(New KeyValuePair(Of String, String)("fileNumber", .fileNumber))
            settings.Add(New KeyValuePair(Of String, String)("triggerIndex", .triggerIndex.ToString(CultureInfo.InvariantCulture)))
            settings.Add(New KeyValuePair(Of String, String)("sampleCount", .sampleCount.ToString(CultureInfo.InvariantCulture)))
            settings.Add(New KeyValuePair(Of String, String)("timeRange", .timeRange.ToString("R", CultureInfo.InvariantCulture)))
        End With
        Return settings
    End Function

    ''' <summary>
    ''' One row per sample of the first trace: sequence, time and value, with '.' as the decimal
    ''' separator.
    ''' </summary>
    Private Function SampleRows() As List(Of String())
        Dim rows As New List(Of String())
        Dim period As Double = moCapturedData.ProfileInfo.timeRange / moCapturedData.ProfileInfo.sampleCount
        For Each point As DataPoint In moCapturedData.Traces(0).Value
            rows.Add(New String() {point.Seq.ToString(CultureInfo.InvariantCulture), (point.Seq * period).ToString("R", CultureInfo.InvariantCulture), point.Val.ToString("R", CultureInfo.InvariantCulture)})
        Next
        Return rows
    End Function

    ''' <summary>
    ''' A Profile element and one Point element per sample, sequence first and value last, as
    ''' SampleLoader.LoadXMLFile reads them.
    ''' </summary>
    Private Sub SaveXML(ByVal strFilename As String)
        Dim settings As New XmlWriterSettings
        settings.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(strFilename, settings)
            writer.WriteStartElement("Capture")
            writer.WriteStartElement("Profile")
            For Each setting As KeyValuePair(Of String, String) In ProfileSettings()
                writer.WriteElementString(setting.Key, setting.Value)
            Next
            writer.WriteEndElement()
            For Each row As String() In SampleRows()
                writer.WriteStartElement("Point")
                writer.WriteElementString("Sequence", row(0))
                writer.WriteElementString("Time", row(1))
                writer.WriteElementString("Value", row(2))
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' An Excel 2003 XML workbook (SpreadsheetML) of one sheet: the profile as name and value
    ''' rows, a blank row, then a header row and the samples as numbers.
    ''' </summary>
    Private Sub SaveSpreadsheet(ByVal strFilename As String)
        Dim settings As New XmlWriterSettings
        settings.Indent = True
        Using writer As XmlWriter = XmlWriter.Create(strFilename, settings)
            writer.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
            writer.WriteStartElement("Workbook", SpreadsheetNamespace)
            writer.WriteStartElement("Worksheet", SpreadsheetNamespace)
            writer.WriteAttributeString("ss", "Name", SpreadsheetNamespace, "Capture")
            writer.WriteStartElement("Table", SpreadsheetNamespace)
            For Each setting As KeyValuePair(Of String, String) In ProfileSettings()
                WriteSpreadsheetRow(writer, New String() {setting.Key, setting.Value}, "String")
            Next
            WriteSpreadsheetRow(writer, New String() {}, "String")
            WriteSpreadsheetRow(writer, New String() {"Sequence", "Time", "Value"}, "String")
            For Each row As String() In SampleRows()
                WriteSpreadsheetRow(writer, row, "Number")
            Next
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
    End Sub

    Private Sub WriteSpreadsheetRow(ByVal writer As XmlWriter, ByVal cells As String(), ByVal strType As String)
        writer.WriteStartElement("Row", SpreadsheetNamespace)
        For Each cell As String In cells
            writer.WriteStartElement("Cell", SpreadsheetNamespace)
            writer.WriteStartElement("Data", SpreadsheetNamespace)
            writer.WriteAttributeString("ss", "Type", SpreadsheetNamespace, strType)
            writer.WriteString(cell)
            writer.WriteEndElement()
            writer.WriteEndElement()
        Next
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' The text formats: each profile setting on its own line after strComment, name and value
    ''' split by strSeparator, then strHeader, the samples one row a line split by strSeparator, and
    ''' strFooter.
    ''' </summary>
    Private Sub SaveText(ByVal strFilename As String, ByVal strComment As String, ByVal strSeparator As String, ByVal strHeader As String, ByVal strFooter As String)
        Using writer As New StreamWriter(strFilename)
            For Each setting As KeyValuePair(Of String, String) In ProfileSettings()
                writer.WriteLine(strComment & setting.Key & strSeparator & setting.Value)
            Next
            writer.WriteLine(strHeader)
            For Each row As String() In SampleRows()
                writer.WriteLine(String.Join(strSeparator, row))
            Next
            writer.Write(strFooter)
        End Using
    End Sub

    ''' <summary>
    ''' Holds nothing to release; it is disposable for the callers' Using blocks.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
